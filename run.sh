#!/usr/bin/env bash
# bash run.sh       starts the stand-in ORCA database, builds the program and starts it against that database
# bash run.sh test  starts the stand-in ORCA database, builds everything and runs the tests
set -e
cd "$(dirname "$0")"
export LANG=ja_JP.UTF-8 MONO_IOMAP=all
bash stubs/orca-db.sh
x() { if [ -n "$DISPLAY" ]; then "$@"; else xvfb-run -a -s "-screen 0 1280x1024x24" "$@"; fi; }
if [ "$1" = test ]; then
  dotnet build tests -c Release -v q -nologo
  x mono "${NUGET_PACKAGES:-$HOME/.nuget/packages}/xunit.runner.console/2.9.3/tools/net48/xunit.console.exe" \
    tests/bin/Release/net48/ORCAUketukeEdit.Tests.dll -parallel none -noshadow
else
  dotnet build src -c Release -v q -nologo
  ini=src/bin/Release/net48/ORCAUketukeEdit.ini
  grep -qs '^ORCAIPAddress=' $ini || printf 'ORCAIPAddress=127.0.0.1\nORCAPort=%s\n' "${ORCA_PORT:-15432}" >> $ini
  x mono src/bin/Release/net48/ORCAUketukeEdit.exe
fi
