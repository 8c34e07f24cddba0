#!/usr/bin/env bash
# Start script: runs the program against the device stand-in, which takes the place of the
# stunning device on its serial cable. It builds the program, the stand-in (stubs/device) and the
# pty library (stubs/ptyfix), joins the two by a socat pty pair, starts the stand-in on one end
# with stubs/device/memory.txt and the program on the other, and stops socat and the stand-in when
# the program ends. The stand-in prints every command it receives. The program runs through
# stubs/serialevents, which raises SerialPort.DataReceived where Mono does not.
# Needs a display; without one: xvfb-run -a bash stubs/run-with-device.sh
set -euo pipefail
cd "$(dirname "$0")/.."
out=src/bin/Debug/net48
dotnet build stubs/serialevents/serialevents.vbproj -nologo -v q
dotnet build stubs/device/device.vbproj -nologo -v q
gcc -shared -fPIC -O2 -o "$out/ptyfix.so" stubs/ptyfix/ptyfix.c -ldl

# The links keep one path, so the port the program saves on exit is there again at its next start.
pty="$PWD/$out/pty"
mkdir -p "$pty"
rm -f "$pty/device" "$pty/program"
socat -d -d pty,raw,echo=0,link="$pty/device" pty,raw,echo=0,link="$pty/program" 2>"$pty/socat.log" &
pids=$!
trap 'kill $pids 2>/dev/null || true' EXIT
for _ in $(seq 100); do
  [ -e "$pty/device" ] && [ -e "$pty/program" ] && break
  sleep 0.1
done

export MONO_IOMAP=all LANG=de_DE.UTF-8 LD_PRELOAD="$PWD/$out/ptyfix.so"
mono stubs/device/bin/Debug/net48/device.exe "$pty/device" stubs/device/memory.txt &
pids="$pids $!"
# The program takes "/COM=" as its second argument and the port as its third; the first,
# /debug_mode=on, shows the expert group with the command buttons.
mono "$out/serialevents.exe" /debug_mode=on /COM= "$pty/program" || true
