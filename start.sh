#!/bin/bash
# Builds the program and the board's stand-in, puts the stand-in on /dev/ttyUSB0 behind socat
# and starts the program under Mono. Arguments go to the stand-in (see stubs/BoardStandIn).
set -e
cd "$(dirname "$0")"
dotnet build src/COMPortTerminal.vbproj -nologo -v q
dotnet build stubs/BoardStandIn/BoardStandIn.vbproj -nologo -v q
gcc -shared -fPIC -o stubs/libptyioctl.so stubs/ptyioctl.c -ldl
socat PTY,link=/dev/ttyUSB0,raw,echo=0 EXEC:"mono stubs/BoardStandIn/bin/Debug/net48/BoardStandIn.exe $*" 2>>board.log &
board=$!
trap 'kill $board 2>/dev/null' EXIT
while [ ! -e /dev/ttyUSB0 ]; do sleep 0.1; done
LD_PRELOAD="$PWD/stubs/libptyioctl.so" MONO_IOMAP=all mono src/bin/Debug/net48/COMPortTerminal.exe
