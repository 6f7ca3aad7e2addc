#!/bin/sh
# Builds everything, then runs the tests under Mono and Xvfb (the tests start the T-Pad stand-in themselves).
set -e
cd "$(dirname "$0")"
sh build.sh
B="$PWD/build"
RUNNER="$(find "${NUGET_PACKAGES:-$HOME/.nuget/packages}/xunit.runner.console/2.9.3/tools/net48" -name xunit.console.exe | head -n 1)"
cd "$B/tests"
rm -f results.xml
LD_PRELOAD="$B/libptyshim.so" LD_LIBRARY_PATH="$B" MONO_IOMAP=all MONO_PATH="$B" \
    xvfb-run -a -s "-screen 0 1600x1000x24" mono "$RUNNER" TPad.Tests.dll -noshadow -xml results.xml "$@" &
RUN=$!
# The runner writes results.xml when every test has run; Mono's WinForms can then hang while it shuts down.
while kill -0 $RUN 2>/dev/null && [ ! -s results.xml ]; do sleep 1; done
sleep 3
pkill -P $RUN 2>/dev/null || true
wait $RUN 2>/dev/null || true
python3 - <<'PY'
import sys, xml.etree.ElementTree as E
a = E.parse('results.xml').getroot().find('assembly')
failed = int(a.get('failed')) + int(a.get('errors'))
print(a.get('passed'), 'passed,', failed, 'failed')
sys.exit(1 if failed or int(a.get('total')) == 0 else 0)
PY
