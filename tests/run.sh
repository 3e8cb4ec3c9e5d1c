#!/bin/bash
# Builds galteRel, its stand-ins and its tests, and runs the tests under Mono, on the display in
# DISPLAY or in an Xvfb of their own; arguments go to xunit's console runner (e.g. -method NAME).
set -e
cd "$(dirname "$0")/.."
dotnet build tests/galteRel.Tests -v q -nologo
export XUNIT_CONSOLE="${NUGET_PACKAGES:-$HOME/.nuget/packages}/xunit.runner.console/2.9.3/tools/net48/xunit.console.exe"
export MONO_IOMAP=all MONO_BROWSER_ENGINE=webkit XUNIT_ARGS="$*"
if [ -z "$DISPLAY" ]; then
    display=90
    while [ -e /tmp/.X$display-lock ]; do display=$((display + 1)); done
    Xvfb :$display -screen 0 1920x1200x24 -nolisten tcp > /dev/null 2>&1 &
    trap "kill $!" EXIT
    export DISPLAY=:$display
    for attempt in $(seq 100); do xdpyinfo > /dev/null 2>&1 && break; sleep 0.1; done
fi
mono tests/galteRel.Tests/bin/Debug/net48/galteRel.Tests.exe
