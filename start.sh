#!/bin/bash
# The start command: builds what is missing (setup.sh), starts the lamp stand-in on a
# pseudo-terminal and on TCP 127.0.0.1:2000, points MIREREX.ini at it where the file has no
# values yet, and runs DrasaRex; the stand-in stops when DrasaRex ends. The stand-in keeps its
# memory, firmware image and log in .lamp/. With no DISPLAY, DrasaRex runs on Xvfb :99.
set -e
cd "$(dirname "$0")"
bash setup.sh
app=src/bin/Debug/net48
mkdir -p .lamp
mono stubs/Lamp/bin/Debug/net48/Lamp.exe "$PWD/.lamp/port" .lamp/memory.txt .lamp/firmware.bin > .lamp/log.txt &
lamp=$!
trap 'kill $lamp ${xvfb:-}' EXIT
until grep -q '^ready' .lamp/log.txt; do kill -0 $lamp; sleep 0.2; done
ini=$app/MIREREX.ini
[ -f "$ini" ] || printf '[Settings]\n' > "$ini"
grep -qi '^Comportname=' "$ini" || sed -i "/^\[Settings\]/a Comportname=$PWD/.lamp/port" "$ini"
grep -qi '^Lamp_ip=' "$ini" || sed -i '/^\[Settings\]/a Lamp_ip=127.0.0.1' "$ini"
if [ -z "$DISPLAY" ]; then
    Xvfb :99 -screen 0 1600x1000x24 >/dev/null 2>&1 &
    xvfb=$!
    export DISPLAY=:99
fi
MONO_IOMAP=all MONO_CONFIG="$PWD/mono-serial.config" mono $app/DrasaRex.exe < /dev/null
