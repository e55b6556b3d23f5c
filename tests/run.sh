#!/usr/bin/env bash
# Builds the program, the tester's stand-in, its modem-line shim and the tests, then runs the tests
# under Mono and Xvfb. Arguments go to the xunit console runner.
set -e
cd "$(dirname "$0")/.."
dotnet build stubs/tester/TesterStandIn.vbproj -c Release -v q -nologo
dotnet build tests/Tests.vbproj -v q -nologo
mkdir -p stubs/tester/bin/shim
gcc -shared -fPIC -o stubs/tester/bin/shim/modemlines.so stubs/tester/modemlines.c -ldl
export MONO_IOMAP=all
xvfb-run -a env LD_PRELOAD="$PWD/stubs/tester/bin/shim/modemlines.so" mono tests/bin/Debug/net48/xunit.console.exe tests/bin/Debug/net48/Tests.dll -parallel none "$@"
