#!/bin/bash
# Sets up as the tests do (scripts/setup.sh), builds the program and starts it under Mono.
set -e
cd "$(dirname "$0")/.."
KEEP_DB=1 bash scripts/setup.sh
OUT=${BUILDROOT:-/tmp/torvavik-start}
dotnet build src/TORVAVIK.vbproj -p:BuildRoot=$OUT -nologo -v q -clp:ErrorsOnly
if [ -z "$DISPLAY" ]; then
  Xvfb :99 -screen 0 1280x1024x24 >/dev/null 2>&1 &
  export DISPLAY=:99
  sleep 1
fi
MONO_IOMAP=all exec mono "$OUT/bin/TORVAVIK/Debug/net48/TORVAVIK.exe"
