#!/usr/bin/env bash
# Builds the solution and runs the xunit tests under mono and Xvfb (MariaDB must be running: see .ci/run).
set -euo pipefail
cd "$(dirname "$0")/.."
dotnet build HDServer1.sln -c Release -v q -nologo
runner=$(ls ${NUGET_PACKAGES:-$HOME/.nuget/packages}/xunit.runner.console/2.9.3/tools/net48/xunit.console.exe)
export MONO_IOMAP=all
set +e
xvfb-run -a mono "$runner" tests/HDServer1.Tests/bin/Release/net48/HDServer1.Tests.dll -parallel none -xml /tmp/hdserver1-tests.xml
rc=$?
set -e
python3 - <<'PY'
import xml.etree.ElementTree as E
a=E.parse('/tmp/hdserver1-tests.xml').getroot().find('assembly')
print(f"{a.get('passed')} passed, {a.get('failed')} failed, {a.get('skipped')} skipped")
PY
exit $rc
