#!/bin/bash
# The test command: installs and builds what is missing (setup.sh), then runs the tests under
# Mono on an Xvfb display with xunit's console runner, copied beside the tests so that the
# program's folder (My.Application.Info.DirectoryPath) is the tests' own.
set -e
cd "$(dirname "$0")/.."
bash setup.sh
out=tests/bin/Debug/net48
cp -r "${NUGET_PACKAGES:-$HOME/.nuget/packages}/xunit.runner.console/2.9.3/tools/net472/." "$out/"
Xvfb :97 -screen 0 1600x1000x24 >/dev/null 2>&1 &
xvfb=$!
trap 'kill $xvfb' EXIT
sleep 1
export DISPLAY=:97 MONO_IOMAP=all MONO_CONFIG="$PWD/mono-serial.config"
mono "$out/xunit.console.exe" "$out/DrasaRex.Tests.dll" -parallel none -noshadow "$@" < /dev/null
