#!/usr/bin/env bash
# Builds the program, its stand-ins and its tests, and runs all tests (under Xvfb when there is
# no display). The serial tests open pseudo-terminals, hence the preloaded ptyfix (stubs/).
set -e
cd "$(dirname "$0")"
gcc -shared -fPIC -o stubs/ptyfix.so stubs/ptyfix.c -ldl
export LD_PRELOAD="$PWD/stubs/ptyfix.so"
if [ -z "${DISPLAY:-}" ]; then set -- xvfb-run -a; fi
"$@" dotnet test Modbus.sln
