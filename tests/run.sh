#!/bin/bash
# Builds the program and its tests and runs every test under Mono; needs a display (DISPLAY) and the
# local MariaDB with the test user (see README). Prints "N passed, N failed" last.
set -o pipefail
cd "$(dirname "$0")/.."
dotnet build tests/Colegios.Tests.vbproj -nologo -v q || { echo "0 passed, 1 failed"; exit 1; }
OUT=tests/bin/Debug/net48
# The runner runs from the test build's folder, so the program finds its files (Center\eLoad.ini,
# Database\Colegios.sql) beside itself, as it does when it starts on its own.
cp "${NUGET_PACKAGES:-$HOME/.nuget/packages}"/xunit.runner.console/2.9.3/tools/net48/* "$OUT/"
export MONO_IOMAP=all LANG=es_ES.UTF-8
mono "$OUT/xunit.console.exe" "$OUT/Colegios.Tests.dll" -noshadow -noappdomain -parallel none -xml "$OUT/results.xml" "$@"
python3 - "$OUT/results.xml" <<'PY'
import sys, xml.etree.ElementTree as ET
try:
    r = ET.parse(sys.argv[1]).getroot()
    p = sum(int(a.get('passed', 0)) for a in r.iter('assembly'))
    f = sum(int(a.get('failed', 0)) + int(a.get('errors', 0)) for a in r.iter('assembly'))
except Exception:
    p, f = 0, 1
print(f"{p} passed, {f} failed")
sys.exit(1 if f else 0)
PY
