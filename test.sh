#!/bin/sh
# Builds everything, then runs the tests under Mono and Xvfb (the tests start the T-Pad stand-in themselves).
set -e
cd "$(dirname "$0")"
sh build.sh
B="$PWD/build"
RUNNER="$(find "${NUGET_PACKAGES:-$HOME/.nuget/packages}/xunit.runner.console/2.9.3/tools/net48" -name xunit.console.exe | head -n 1)"
cd "$B/tests"
LD_PRELOAD="$B/libptyshim.so" LD_LIBRARY_PATH="$B" MONO_IOMAP=all MONO_PATH="$B" \
    xvfb-run -a -s "-screen 0 1600x1000x24" mono "$RUNNER" TPad.Tests.dll -noshadow -xml results.xml
python3 -c "import xml.etree.ElementTree as E; a=E.parse('results.xml').getroot().find('assembly'); print(a.get('passed'), 'passed,', int(a.get('failed')) + int(a.get('errors')), 'failed')"
