#!/usr/bin/env bash
# Builds the program and its tests, then runs the tests under Mono on $DISPLAY with HOME a fresh folder.
set -euo pipefail
cd "$(dirname "$0")/.."
dotnet build tests -v q -nologo
cc -shared -fPIC -o stubs/ptyioctl.so stubs/ptyioctl.c -ldl
runner=${NUGET_PACKAGES:-$HOME/.nuget/packages}/xunit.runner.console/2.9.3/tools/net48/xunit.console.exe
home=$(mktemp -d)
trap 'rm -rf "$home"; pkill -f stubs/indicator.py || true' EXIT
HOME=$home MONO_IOMAP=all LD_PRELOAD=$PWD/stubs/ptyioctl.so \
  timeout 900 mono "$runner" tests/bin/Debug/net48/LoggerLite.Tests.dll -parallel none "$@"
