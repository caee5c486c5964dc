#!/bin/bash
# Builds the program and its tests, makes the servers and the stand-in data anew, and runs the tests
# under Mono, on an Xvfb display of its own when none is set.
set -e
ROOT=$(cd "$(dirname "$0")/.." && pwd)
bash "$ROOT/scripts/servers.sh" reset
mysql < "$ROOT/tests/seed.sql"
dotnet build "$ROOT/tests/CobrosGo.Tests.vbproj" -nologo -v q
if [ -z "$DISPLAY" ]; then
  n=97; while [ -e /tmp/.X$n-lock ]; do n=$((n+1)); done
  Xvfb :$n -screen 0 1280x1024x24 >/dev/null 2>&1 &
  XVFB=$!
  trap 'kill $XVFB' EXIT
  export DISPLAY=:$n
  sleep 1
fi
cd "$ROOT/tests/bin/Debug/net48"
MONO_IOMAP=all mono ~/.nuget/packages/xunit.runner.console/2.9.3/tools/net472/xunit.console.exe \
  CobrosGo.Tests.dll -noappdomain -parallel none "$@"
