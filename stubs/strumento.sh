#!/usr/bin/env bash
# Runs a command against the instrument stand-in, not the real device: builds the stand-in and
# the LD_PRELOAD shim, makes a pseudo-terminal pair with socat linked as $PORTA, starts the
# stand-in there at address $ADDR with the signals $SEGNALI (V or mA, IN1 first), runs the
# command with the shim preloaded, then stops them.
# Usage: [PORTA=/dev/ttyUSB0] [ADDR=1] [SEGNALI="12 15"] stubs/strumento.sh COMMAND...
set -e
here=$(cd "$(dirname "$0")" && pwd)
PORTA=${PORTA:-/dev/ttyUSB0}
dotnet build "$here" -o "$here/bin" -nologo -v q
gcc -shared -fPIC -o "$here/bin/shim.so" "$here/shim.c" -ldl
rm -f "$here/bin/pty"
socat pty,raw,echo=0,link="$PORTA" pty,raw,echo=0,link="$here/bin/pty" &
pids=$!
trap 'kill $pids 2>/dev/null' EXIT
while [ ! -e "$here/bin/pty" ]; do sleep 0.1; done
mono "$here/bin/Strumento.exe" "$here/bin/pty" "${ADDR:-1}" $SEGNALI &
pids="$pids $!"
LD_PRELOAD="$here/bin/shim.so" "$@"
