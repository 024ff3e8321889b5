#!/bin/sh
# Starts SiSNET with the stand-ins from stubs/ (building it first when bin/ lacks it): the serial line
# is a pseudo-terminal pair whose program end, /dev/ttySiSNET, the Select COM port dialog lists;
# the instrument's lines are written to the other end, /tmp/sisnet-instrument.
set -e
cd "$(dirname "$0")"
[ -e bin/Launcher.exe ] || ./build.sh --no-tests
socat pty,raw,echo=0,link=/dev/ttySiSNET pty,raw,echo=0,link=/tmp/sisnet-instrument &
trap "kill $!" EXIT
LD_PRELOAD="$PWD/bin/libptyioctl.so" mono bin/Launcher.exe
