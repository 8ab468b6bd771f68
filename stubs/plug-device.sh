#!/bin/sh
# Plugs in the stand-in for a Flatshifter unit (FlatshifterDevice/Program.vb): a serial port at
# LINK whose far end is the stand-in, so the program finds it like a unit on USB.
# Usage: plug-device.sh [LINK (/dev/ttyACM0)] [FIRMWARE (15)] [FAULT BITS (0)]
here=$(cd "$(dirname "$0")" && pwd)
exec socat PTY,raw,echo=0,link="${1:-/dev/ttyACM0}" EXEC:"mono $here/FlatshifterDevice/bin/Debug/net48/FlatshifterDevice.exe ${2:-15} ${3:-0}"
