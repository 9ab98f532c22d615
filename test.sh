#!/usr/bin/env bash
# Builds every part in Backend.slnx and runs all tests under Mono and Xvfb.
# Ends with a line "N passed, N failed".
set -euo pipefail
cd "$(dirname "$0")"
dotnet build Backend.slnx -c Debug -nologo -v q -clp:ErrorsOnly
RUNNER=$(ls -d ~/.nuget/packages/xunit.runner.console/2.9.3/tools/net4*/ | tail -1)/xunit.console.exe
DLLS=$(ls tests/*/bin/Debug/*.Tests.dll)
RESULT=$(mktemp)
export MONO_IOMAP=all
status=0
xvfb-run -a -s "-screen 0 1280x1024x24" mono "$RUNNER" $DLLS -noappdomain -parallel none -xml "$RESULT" || status=$?
python3 - "$RESULT" <<'PY'
import sys, xml.etree.ElementTree as ET
t = p = f = 0
for a in ET.parse(sys.argv[1]).getroot().iter('assembly'):
    p += int(a.get('passed', 0)); f += int(a.get('failed', 0)) + int(a.get('errors', 0))
print(f'{p} passed, {f} failed')
PY
exit $status
