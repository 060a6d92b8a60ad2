#!/bin/sh
# Builds the program and its tests, then runs the tests under Mono. Needs a display: xvfb-run -a sh tests/run.sh
set -e
cd "$(dirname "$0")/.."
dotnet build tests/WebTV.Tests.vbproj
MONO_IOMAP=all timeout 600 mono "${NUGET_PACKAGES:-$HOME/.nuget/packages}/nunit.consolerunner/3.16.3/tools/nunit3-console.exe" \
  tests/bin/Debug/net48/WebTV.Tests.dll --noresult
