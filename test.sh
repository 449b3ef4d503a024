#!/usr/bin/env bash
# Builds the program, its stand-ins and its tests, and runs all tests (on a private Xvfb display
# when there is none). The serial tests open pseudo-terminals, hence the preloaded ptyfix (stubs/).
set -e
cd "$(dirname "$0")"
gcc -shared -fPIC -o stubs/ptyfix.so stubs/ptyfix.c -ldl
if [ -z "${DISPLAY:-}" ]; then
    rm -f stubs/display.txt
    Xvfb -displayfd 3 -noreset -screen 0 1280x1024x24 -nolisten tcp 3>stubs/display.txt 2>/dev/null &
    trap "kill $!" EXIT
    while [ ! -s stubs/display.txt ]; do sleep 0.1; done
    export DISPLAY=":$(cat stubs/display.txt)"
fi
LD_PRELOAD="$PWD/stubs/ptyfix.so" dotnet test Modbus.sln
