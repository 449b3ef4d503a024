#!/usr/bin/env bash
# Builds the program and its stand-ins, starts the stand-ins on COM links and a TCP port in the
# program's directory, then starts the program there (under Xvfb when there is no display).
# The stand-ins stop when the program ends.
set -e
cd "$(dirname "$0")"
dotnet build src/App.vbproj
dotnet build stubs/Stubs.vbproj
gcc -shared -fPIC -o stubs/ptyfix.so stubs/ptyfix.c -ldl
stubs="$PWD/stubs"
cd src/bin/Debug/net48
# COM name of the program = stand-in's argument
# The DAT module: model from DAT_MODEL (default DAT3016), unit address 1, on COM1 and TCP port 5020;
# the calibration form's instruments on COM3..COM7.
coms=(COM1 COM3 COM4 COM5 COM6 COM7)
standins=("module=${DAT_MODEL:-DAT3016},addr=1,com=COM1,tcp=5020" mult=COM3 alim=COM4 mcal=COM5 calys=COM6 switch=COM7)
pids=()
trap 'kill "${pids[@]}" 2>/dev/null; rm -f "${coms[@]}" "${coms[@]/%/.dev}"' EXIT
for com in "${coms[@]}"; do
    socat pty,link="$com",raw,echo=0 pty,link="$com.dev",raw,echo=0 & pids+=($!)
done
sleep 1
if [ ${#standins[@]} -gt 0 ]; then
    LD_PRELOAD="$stubs/ptyfix.so" mono "$stubs/bin/Debug/net48/Stubs.exe" "${standins[@]}" & pids+=($!)
fi
if [ -z "${DISPLAY:-}" ]; then set -- xvfb-run -a; fi
LD_PRELOAD="$stubs/ptyfix.so" "$@" mono App.exe
