#!/bin/bash
# Starts the servers with the Microsip stand-in, builds CobrosGo and runs it on the current DISPLAY.
set -e
ROOT=$(cd "$(dirname "$0")/.." && pwd)
bash "$ROOT/scripts/servers.sh"
dotnet build "$ROOT/src/CobrosGo.vbproj" -nologo -v q
cd "$ROOT/src/bin/Debug/net48"
MONO_IOMAP=all exec mono CobrosGo.exe
