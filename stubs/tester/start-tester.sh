#!/bin/bash
# start-tester.sh LINK DATAFILE [STATEFILE]
# Starts the hardness tester stand-in (TesterStandIn.vb) behind a pseudo-terminal made by socat at LINK.
# Builds the stand-in (dotnet build -c Release) and the LD_PRELOAD shim bin/shim/modemlines.so when they
# are missing or older than their sources, then runs socat in the foreground. The program that opens LINK
# through Mono's SerialPort must run with LD_PRELOAD=<this folder>/bin/shim/modemlines.so.
set -e
if [ $# -lt 2 ] || [ $# -gt 3 ]; then
    echo "usage: $0 LINK DATAFILE [STATEFILE]" >&2
    exit 2
fi
here=$(cd "$(dirname "$0")" && pwd)
exe="$here/bin/Release/net48/TesterStandIn.exe"
shim="$here/bin/shim/modemlines.so"

if [ ! -f "$exe" ] || [ "$here/TesterStandIn.vb" -nt "$exe" ] || [ "$here/TesterStandIn.vbproj" -nt "$exe" ]; then
    log=$(mktemp)
    if ! dotnet build "$here/TesterStandIn.vbproj" -c Release -nologo -v q >"$log" 2>&1; then
        cat "$log" >&2
        rm -f "$log"
        exit 1
    fi
    rm -f "$log"
fi
if [ ! -f "$shim" ] || [ "$here/modemlines.c" -nt "$shim" ]; then
    mkdir -p "$here/bin/shim"
    gcc -shared -fPIC -o "$shim" "$here/modemlines.c" -ldl
fi

mkdir -p "$(dirname "$1")"
export TESTER_EXE="$exe" TESTER_DATA="$2" TESTER_STATE="${3:-}"
# socat strips plain double quotes from the address; the escaped ones reach the shell.
exec socat pty,raw,echo=0,link="$1" SYSTEM:'exec mono \"$TESTER_EXE\" \"$TESTER_DATA\" \"$TESTER_STATE\"'
