#!/usr/bin/env bash
# Builds FieldFinder and starts it under Mono on $DISPLAY (an Xvfb on :99 when no display is set).
# Start the SQL Server stand-in first: bash stubs/SqlServer/start.sh
set -eu
cd "$(dirname "$0")"
if [ -z "${DISPLAY:-}" ]; then
  export DISPLAY=:99
  # Xvfb quits at once when a live server already holds :99, and clears what a stopped one left.
  Xvfb :99 -screen 0 1280x900x24 >/dev/null 2>&1 &
  sleep 1
fi
dotnet build src/FieldFinder.vbproj -v q -nologo
MONO_IOMAP=all exec mono src/bin/Debug/net48/FieldFinder.exe
