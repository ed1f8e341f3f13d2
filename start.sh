#!/usr/bin/env bash
# Starts the program against the receiver stand-in: builds both and the modem-line library, joins
# the stand-in to a pseudo-terminal linked as the port (COM1, or the one given: ./start.sh COM3)
# beside the program, and runs the program there with the library preloaded.
set -e
cd "$(dirname "$0")"
gcc -shared -fPIC -o stubs/modemlines.so stubs/modemlines.c -ldl
dotnet build -v q --nologo src
dotnet build -v q --nologo stubs/Receiver
Root=$PWD
cd src/bin/Debug/net48
socat pty,raw,echo=0,link="${1:-COM1}" EXEC:"mono $Root/stubs/Receiver/bin/Debug/net48/Receiver.exe $Root/stubs/Receiver/memory.txt" &
Receiver=$!
trap 'kill $Receiver' EXIT
LD_PRELOAD=$Root/stubs/modemlines.so mono AR8600REMOTE01.exe
