#!/usr/bin/env bash
# Starts the program here: the tester's stand-in on a pty (stubs/tester), then the program under
# Mono with the modem-line shim, on $DISPLAY or else under Xvfb. Setting.ini beside the built
# program gets PortName pointed at the stand-in, which stands on port 3.
# NO_TESTER=1 starts the program with the stand-in stopped; DATA=file gives it other readings.
set -e
cd "$(dirname "$0")/.."
dotnet build src/TempRecoder.vbproj -v q -nologo > /dev/null
out=src/bin/Debug/net48
folder=/tmp/leeb-tester
mkdir -p $folder
sed -i "s|^PortName=.*|PortName=$folder/ttyS{0}|" $out/Setting.ini
if [ -z "$NO_TESTER" ]; then
    stubs/tester/start-tester.sh $folder/ttyS3 "${DATA:-stubs/tester/sample-data.txt}" $folder/state.txt &
    tester=$!
    trap 'kill $tester' EXIT
    until [ -e $folder/state.txt ]; do sleep 0.2; done
else
    mkdir -p stubs/tester/bin/shim
    gcc -shared -fPIC -o stubs/tester/bin/shim/modemlines.so stubs/tester/modemlines.c -ldl
fi
run=(env MONO_IOMAP=all LD_PRELOAD="$PWD/stubs/tester/bin/shim/modemlines.so" mono "$out/TempRecoder.exe")
if [ -n "$DISPLAY" ]; then "${run[@]}"; else xvfb-run -a "${run[@]}"; fi
