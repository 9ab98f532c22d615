#!/usr/bin/env bash
# Builds every project in Backend.slnx and runs its test assemblies under Mono and Xvfb,
# each in its own process. Ends with a line "N passed, N failed".
set -uo pipefail
cd "$(dirname "$0")"
dotnet build Backend.slnx -c Debug -nologo -v q -clp:ErrorsOnly || exit 1
RUNNER=$(ls -d ~/.nuget/packages/xunit.runner.console/2.9.3/tools/net4*/ | tail -1)/xunit.console.exe
OUT=$(mktemp -d)
export MONO_IOMAP=all
status=0
for proj in $(grep -o 'tests/[^"]*\.vbproj' Backend.slnx); do
  name=$(basename "$proj" .vbproj)
  dll="$(dirname "$proj")/bin/Debug/$name.dll"
  timeout 900 xvfb-run -a -s "-screen 0 1280x1024x24" mono "$RUNNER" "$dll" -noappdomain -parallel none -xml "$OUT/$name.xml" || { echo "$name: runner exit $?"; status=1; }
done
python3 - "$OUT" <<'PY'
import sys, os, xml.etree.ElementTree as ET
p = f = 0
for x in sorted(os.listdir(sys.argv[1])):
    for a in ET.parse(os.path.join(sys.argv[1], x)).getroot().iter('assembly'):
        p += int(a.get('passed', 0)); f += int(a.get('failed', 0)) + int(a.get('errors', 0))
print(f'{p} passed, {f} failed')
PY
exit $status
