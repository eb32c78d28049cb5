#!/bin/bash
# Builds the program, the stand-ins and the tests, then runs the tests under Mono
# (needs a display: run under xvfb-run, or with DISPLAY set, where there is none).
set -eo pipefail
cd "$(dirname "$0")"
dotnet build tests/ZallaLorSchoolhouseBingo3.Tests.vbproj -nologo -v q
dotnet build stubs/StandInServer/StandInServer.vbproj -nologo -v q
packages=$(dotnet nuget locals global-packages -l | sed 's/^global-packages: //')
export MONO_IOMAP=all
set +e
# The tests write settings and games under a home of their own. The runner is given a time limit,
# since Mono can hang while it unloads the test domain; the results file decides.
rm -f tests/bin/results.xml
HOME=$(mktemp -d) timeout 900 mono "$packages/xunit.runner.console/2.9.3/tools/net48/xunit.console.exe" \
    tests/bin/Debug/ZallaLorSchoolhouseBingo3.Tests.dll -parallel none -noshadow -xml tests/bin/results.xml
python3 - <<'PY'
import sys, xml.etree.ElementTree as ET
a = ET.parse('tests/bin/results.xml').getroot().find('assembly')
print(f"{a.get('passed')} passed, {a.get('failed')} failed, {a.get('skipped')} skipped")
sys.exit(0 if int(a.get('total')) > 0 and a.get('failed') == '0' and a.get('errors', '0') == '0' else 1)
PY
