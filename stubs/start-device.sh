#!/bin/sh
# Starts the virtual serial cable and the T-Pad stand-in (stubs/TPadDevice) on its device end.
# The programs open /dev/ttyUSB0 (listed by Mono's GetPortNames); the stand-in opens /dev/ttyTPAD.
# Inputs typed here (press b3, release b3, level opto1 80 ...) go to the stand-in. When it ends
# ("quit"; at end of input it keeps answering) or this script is stopped (Ctrl-C, kill), both
# stop. Needs build/TPadDevice.exe and build/libptyshim.so (stubs/ptyshim/build.sh).
BUILD="$(cd "$(dirname "$0")/../build" && pwd)"
socat pty,raw,echo=0,link=/dev/ttyUSB0 pty,raw,echo=0,link=/dev/ttyTPAD &
SOCAT=$!
for i in $(seq 50); do
    [ -e /dev/ttyUSB0 ] && [ -e /dev/ttyTPAD ] && break
    sleep 0.1
done
# In the background so a kill of this script can stop it; stdin is passed on through fd 3
# (sh would give a background command /dev/null).
exec 3<&0
LD_PRELOAD="$BUILD/libptyshim.so" mono "$BUILD/TPadDevice.exe" /dev/ttyTPAD <&3 3<&- &
DEVICE=$!
trap 'kill $DEVICE $SOCAT 2>/dev/null; wait' EXIT
trap 'exit 1' INT TERM
wait $DEVICE
