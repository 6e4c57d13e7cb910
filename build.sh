#!/bin/bash
# Builds all four parts into out/ (with the stand-ins), then runs the tests under Mono.
# Needs an X display for the forms: uses $DISPLAY, or starts Xvfb on :99.
set -eo pipefail
cd "$(dirname "$0")"
dotnet build my_house.slnx -nologo -v q -clp:ErrorsOnly
if [ -z "$DISPLAY" ]; then
    Xvfb :99 -screen 0 1280x1024x24 >/dev/null 2>&1 &
    export DISPLAY=:99
    sleep 1
fi
runner="$(dotnet nuget locals global-packages --list | sed 's/^global-packages: //')xunit.runner.console/2.9.3/tools/net472/xunit.console.exe"
cd tests/bin/Debug/net48
rm -f Data/myhouse.db
status=0
MONO_IOMAP=all mono "$runner" Tests.dll -noshadow -noappdomain -parallel none | tee ../../test.log || status=$?
# The plain closing line, from xunit's summary.
awk '/Total:/ { gsub(",", ""); print $3 - $5 - $7 - $9 " passed, " $5 + $7 " failed" }' ../../test.log
exit $status
