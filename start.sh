#!/usr/bin/env bash
# Starts LoggerLite under Mono on this display, with a stand-in indicator (stubs/) on each port given.
# usage: bash start.sh [PORT=READINGS[:SECONDS]] ...   e.g. bash start.sh /dev/ttyUSB0=stubs/readings.txt
#   :SECONDS makes that stand-in send its readings by itself (cyclic mode).
set -e
cd "$(dirname "$0")"
[ -f src/bin/Debug/net48/LoggerLite.exe ] || dotnet build src -v q
[ -f stubs/ptyioctl.so ] || cc -shared -fPIC -o stubs/ptyioctl.so stubs/ptyioctl.c -ldl
pids=()
trap 'kill "${pids[@]}" 2>/dev/null' EXIT
for spec in "$@"; do
  port=${spec%%=*}; rest=${spec#*=}; file=${rest%%:*}
  cyclic=()
  [ "$rest" = "$file" ] || cyclic=(--cyclic "${rest#*:}")
  python3 stubs/indicator.py "$port" "$file" "${cyclic[@]}" & pids+=($!)
done
sleep 1
MONO_IOMAP=all LD_PRELOAD="$PWD/stubs/ptyioctl.so" mono src/bin/Debug/net48/LoggerLite.exe
