#!/bin/bash
# Installs what is missing (Mono with Windows Forms, libgdiplus, Xvfb), builds the program, the
# stand-ins in stubs/ and the tests, and writes mono-serial.config: the machine's Mono config
# with the one change that lets Mono's SerialPort open a pseudo-terminal (see README).
set -e
cd "$(dirname "$0")"
missing=$(for p in mono-runtime mono-devel libmono-system-windows-forms4.0-cil libgdiplus xvfb xauth; do
    dpkg -s "$p" >/dev/null 2>&1 || echo "$p"
done)
if [ -n "$missing" ]; then
    apt-get update
    DEBIAN_FRONTEND=noninteractive apt-get install -y --no-install-recommends $missing
fi
dotnet build tests/DrasaRex.Tests.vbproj -nologo -v quiet -clp:ErrorsOnly
mono_libdir=$(dirname "$(find /usr/lib -name libMonoPosixHelper.so | head -1)")
sed "s|^</configuration>|\t<dllmap dll=\"MonoPosixHelper\" target=\"libc.so.6\" os=\"!windows\"><dllentry dll=\"libc.so.6\" name=\"set_signal\" target=\"getppid\"/></dllmap>\n\t<dllmap dll=\"MonoPosixHelper\" target=\"$mono_libdir/libMonoPosixHelper.so\" os=\"!windows\" />\n</configuration>|" /etc/mono/config > mono-serial.config
