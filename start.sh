#!/bin/bash
# Starts the stand-in HS3 server on a house file (HOUSE, default: the sample house) and then
# galteRel against it under Mono, on the display in DISPLAY (Xvfb where there is none).
# Arguments go to galteRel, e.g. a device reference as HS passes it.
set -e
cd "$(dirname "$0")"
dotnet build tests/galteRel.Tests -v q -nologo > /dev/null
mono stubs/HsServer/bin/Debug/net48/HsServer.exe "${HOUSE:-stubs/HsServer/house.xml}" &
trap "kill $!" EXIT
sleep 2
export MONO_IOMAP=all MONO_BROWSER_ENGINE=webkit MONO_PATH="$PWD/stubs/mono-webkit/bin/Debug/net48"
if [ -n "$DISPLAY" ]; then
    mono src/bin/Debug/net48/galteRel.exe "$@"
else
    xvfb-run -a -s "-screen 0 1920x1200x24" mono src/bin/Debug/net48/galteRel.exe "$@"
fi
