#!/bin/bash
# Builds galteRel, its stand-ins and its tests, and runs the tests under Mono and Xvfb;
# arguments go to xunit's console runner (e.g. -method NAME).
set -e
cd "$(dirname "$0")/.."
dotnet build tests/galteRel.Tests -v q -nologo
export XUNIT_CONSOLE="${NUGET_PACKAGES:-$HOME/.nuget/packages}/xunit.runner.console/2.9.3/tools/net48/xunit.console.exe"
export MONO_IOMAP=all MONO_BROWSER_ENGINE=webkit XUNIT_ARGS="$*"
xvfb-run -a -s "-screen 0 1920x1200x24" mono tests/galteRel.Tests/bin/Debug/net48/galteRel.Tests.exe
