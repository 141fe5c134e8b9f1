#!/bin/bash
# Builds the program, the board's stand-in and the tests, then runs the tests under Mono and Xvfb.
set -e
cd "$(dirname "$0")"
dotnet build tests/COMPortTerminal.Tests.vbproj -nologo -v q
dotnet build stubs/BoardStandIn/BoardStandIn.vbproj -nologo -v q
gcc -shared -fPIC -o stubs/libptyioctl.so stubs/ptyioctl.c -ldl
runner=$(ls -d ~/.nuget/packages/xunit.runner.console/*/tools/net472 | tail -1)
LD_PRELOAD="$PWD/stubs/libptyioctl.so" MONO_IOMAP=all xvfb-run -a -s "-screen 0 1400x1000x24" \
    mono "$runner/xunit.console.exe" tests/bin/Debug/net48/COMPortTerminal.Tests.dll -parallel none "$@"
