#!/usr/bin/env bash
# Builds the solution and runs the xunit tests under mono and Xvfb (MariaDB must be running: see .ci/run).
set -euo pipefail
cd "$(dirname "$0")/.."
dotnet build HDServer1.sln -c Release -v q -nologo
runner=$(ls ${NUGET_PACKAGES:-$HOME/.nuget/packages}/xunit.runner.console/2.9.3/tools/net48/xunit.console.exe)
export MONO_IOMAP=all
set +e
for attempt in 1 2; do
  rm -f /tmp/hdserver1-tests.xml
  # -noreset: mono opens the display, closes it and opens it again; a server resetting in between refuses it
  # timeout puts itself and all it starts (xvfb-run, Xvfb, mono) into a process group of its own, whose id is its pid
  timeout -k 10 180 xvfb-run -a -s "-screen 0 1280x1024x24 -noreset" mono "$runner" tests/HDServer1.Tests/bin/Release/net48/HDServer1.Tests.dll -parallel none -xml /tmp/hdserver1-tests.xml &
  pid=$!
  wait $pid
  rc=$?
  # mono with libgdiplus now and then aborts natively (double free) and hangs: such a run leaves no results
  [ -s /tmp/hdserver1-tests.xml ] && break
  kill -KILL -- -$pid 2>/dev/null # a runner hung in mono's crash report ignores the timeout's TERM: its group is ended
  echo "the test run ended without results (exit $rc): running it once more"
done
set -e
python3 - <<'PY'
import xml.etree.ElementTree as E
a=E.parse('/tmp/hdserver1-tests.xml').getroot().find('assembly')
print(f"{a.get('passed')} passed, {a.get('failed')} failed, {a.get('skipped')} skipped")
PY
exit $rc
