#!/bin/sh
# Starts cydeTo Monitor under Mono on the current DISPLAY, building it first when needed.
set -e
cd "$(dirname "$0")"
out=002_torroTec/src/bin/Debug/net48
dotnet build -nologo -v q -clp:ErrorsOnly 002_torroTec/src
sh stubs/layout.sh "$out"
export ProgramData="${ProgramData:-/ProgramData}"
mkdir -p "$ProgramData/cydeTo"
PATH="/System32:$PATH" MONO_IOMAP=all exec mono "$out/torroTec.exe"
