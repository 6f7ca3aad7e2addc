#!/bin/sh
# Builds everything, then runs the tests under Mono and Xvfb (the tests start the T-Pad stand-in themselves).
set -e
cd "$(dirname "$0")"
sh build.sh
B="$PWD/build"
RUNNER="$(find "${NUGET_PACKAGES:-$HOME/.nuget/packages}/xunit.runner.console/2.9.3/tools/net48" -name xunit.console.exe | head -n 1)"
# The runner runs from the programs' own folder, so Application.StartupPath is theirs (System\*.wav, T-Pad.exe ...).
cp "$(dirname "$RUNNER")"/* "$B/"
cd "$B/tests"
# The runner writes results.xml when every test has run; Mono's WinForms can then hang while it shuts down,
# and Mono itself now and then dies at start (SIGSEGV): a run that ends with no results is run once more.
for attempt in 1 2; do
    rm -f results.xml
    LD_PRELOAD="$B/libptyshim.so" LD_LIBRARY_PATH="$B" MONO_IOMAP=all MONO_PATH="$B" \
        xvfb-run -a -s "-screen 0 1600x1000x24" mono "$B/xunit.console.exe" TPad.Tests.dll -noshadow -xml results.xml "$@" &
    RUN=$!
    waited=0
    while kill -0 $RUN 2>/dev/null && [ ! -s results.xml ] && [ $waited -lt 900 ]; do sleep 1; waited=$((waited + 1)); done
    sleep 3
    pkill -P $RUN 2>/dev/null || true; sleep 1; pkill -KILL -P $RUN 2>/dev/null || true
    wait $RUN 2>/dev/null || true
    [ -s results.xml ] && break
    echo "test run ended without results (attempt $attempt)"
done
python3 - <<'PY'
import sys, xml.etree.ElementTree as E
a = E.parse('results.xml').getroot().find('assembly')
failed = int(a.get('failed')) + int(a.get('errors'))
print(a.get('passed'), 'passed,', failed, 'failed')
sys.exit(1 if failed or int(a.get('total')) == 0 else 0)
PY
