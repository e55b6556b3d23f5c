#!/usr/bin/env bash
# Starts the program here: the tester's stand-in on a pty (stubs/tester), then the program under
# Mono with the modem-line shim, on $DISPLAY or else on an Xvfb of its own. Setting.ini beside the
# built program gets PortName pointed at the stand-in, which stands on port 3. Both stay up while
# the program runs, also when the Language menu has restarted it.
# NO_TESTER=1 starts the program with the stand-in stopped; DATA=file gives it other readings.
set -e
cd "$(dirname "$0")/.."
dotnet build src/TempRecoder.vbproj -v q -nologo > /dev/null
out=src/bin/Debug/net48
folder=/tmp/leeb-tester
mkdir -p $folder
sed -i "s|^PortName=.*|PortName=$folder/ttyS{0}|" $out/Setting.ini
pids=""
trap 'kill $pids 2> /dev/null' EXIT
if [ -z "$DISPLAY" ]; then
    rm -f $folder/display
    Xvfb -displayfd 3 -screen 0 1024x768x24 3> $folder/display 2> /dev/null &
    pids="$pids $!"
    until [ -s $folder/display ]; do sleep 0.2; done
    export DISPLAY=:$(cat $folder/display)
fi
if [ -z "$NO_TESTER" ]; then
    rm -f $folder/state.txt
    stubs/tester/start-tester.sh $folder/ttyS3 "${DATA:-stubs/tester/sample-data.txt}" $folder/state.txt &
    pids="$pids $!"
    until [ -e $folder/state.txt ]; do sleep 0.2; done
else
    mkdir -p stubs/tester/bin/shim
    gcc -shared -fPIC -o stubs/tester/bin/shim/modemlines.so stubs/tester/modemlines.c -ldl
fi
MONO_IOMAP=all LD_PRELOAD="$PWD/stubs/tester/bin/shim/modemlines.so" mono "$PWD/$out/TempRecoder.exe"
while pgrep -f " $PWD/$out/TempRecoder.exe" > /dev/null; do sleep 1; done
