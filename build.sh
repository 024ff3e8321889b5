#!/bin/sh
# Installs what SiSNET needs (Debian packages, NuGet), builds it and its stand-ins from stubs/ into
# bin/, then runs the tests under Mono and Xvfb; with --no-tests it stops after the build.
set -e
cd "$(dirname "$0")"
packages="mono-devel libmono-system-windows-forms4.0-cil libmono-system-xml-linq4.0-cil xvfb xauth socat"
if ! dpkg -s $packages >/dev/null 2>&1; then
    apt-get update
    DEBIAN_FRONTEND=noninteractive apt-get install -y $packages
fi
dotnet build tests -o bin
gcc -shared -fPIC -o bin/libshfolder.so stubs/shfolder.c
gcc -shared -fPIC -o bin/libptyioctl.so stubs/ptyioctl.c -ldl
[ "$1" = "--no-tests" ] && exit 0

# The tests' own serial line: the program's end where Mono lists serial ports, the instrument's in /tmp.
socat pty,raw,echo=0,link=/dev/ttySiSNETtest pty,raw,echo=0,link=/tmp/sisnet-test-instrument &
socat=$!
# Their own display: Xvfb takes the first display number free on all its sockets and writes it to
# descriptor 3 once it listens; when it can't start, its messages say why.
Xvfb -displayfd 3 -nolisten tcp 3>bin/display &
trap "kill $socat $!" EXIT
while [ ! -s bin/display ]; do kill -0 $!; sleep 0.1; done
while [ ! -e /tmp/sisnet-test-instrument ]; do sleep 0.1; done
runner="${NUGET_PACKAGES:-$HOME/.nuget/packages}/xunit.runner.console/2.9.3/tools/net472/xunit.console.exe"
# A home of their own keeps the tests' settings and spreadsheet apart from the user's.
HOME=$(mktemp -d) DISPLAY=:$(cat bin/display) LD_PRELOAD="$PWD/bin/libptyioctl.so" \
    mono "$runner" bin/SiSNET.Tests.dll -noshadow
