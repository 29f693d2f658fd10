#!/usr/bin/env python3
"""Stand-in for the serial indicator (指示計): a pseudo-terminal device.

Links the pseudo-terminal's slave at PORT (e.g. /dev/ttyUSB0, a name the serial port
list shows) and answers as the indicator does: each command ends in CR; "E" (mode end)
is acknowledged with "E" CR LF, ENQ (0x05) with the next "reading1,reading2" line of
READINGS CR LF, taken in turn and starting again at the top ("#" lines are comments).
A blank line in READINGS makes the device stay silent for that request. With --cyclic
SECONDS the device sends the lines by itself at that interval instead.

usage: indicator.py PORT READINGS [--cyclic SECONDS]
"""
import os, select, signal, sys, time, tty

signal.signal(signal.SIGTERM, lambda *_: sys.exit(0))

port, readings_file = sys.argv[1], sys.argv[2]
interval = float(sys.argv[4]) if len(sys.argv) > 4 and sys.argv[3] == "--cyclic" else None
with open(readings_file, encoding="ascii") as f:
    readings = [line.strip() for line in f if not line.startswith("#")]
if not readings:
    sys.exit("no readings in " + readings_file)

master, slave = os.openpty()
tty.setraw(slave)
if os.path.lexists(port):
    os.remove(port)
os.symlink(os.ttyname(slave), port)
print("indicator on", port, "->", os.ttyname(slave), flush=True)

turn = 0
def send_next_reading():
    global turn
    line = readings[turn % len(readings)]
    turn += 1
    if line:
        os.write(master, line.encode("ascii") + b"\r\n")

buf = b""
due = time.monotonic() + (interval or 0)
try:
    while True:
        wait = max(0.0, due - time.monotonic()) if interval else None
        ready, _, _ = select.select([master], [], [], wait)
        if ready:
            buf += os.read(master, 256)
            while b"\r" in buf:
                command, buf = buf.split(b"\r", 1)
                command = command.lstrip(b"\n")
                print("command", command, flush=True)
                if command == b"E":
                    os.write(master, b"E\r\n")
                elif command == b"\x05" and interval is None:
                    send_next_reading()
        if interval and time.monotonic() >= due:
            send_next_reading()
            due += interval
finally:
    if os.path.islink(port):
        os.remove(port)
