#!/usr/bin/env bash
# Builds the program and its tests, then runs every test under a virtual display.
set -euo pipefail
cd "$(dirname "$0")/.."
dotnet build tests/stundata.tests.vbproj -nologo -v q
gcc -shared -fPIC -O2 -o tests/bin/Debug/net48/ptyfix.so stubs/ptyfix/ptyfix.c -ldl
out=tests/bin/Debug/net48
status=0
rm -f "$out/results.xml"
xvfb-run -a env MONO_IOMAP=all LANG=de_DE.UTF-8 LD_PRELOAD="$PWD/$out/ptyfix.so" \
  mono "$out/xunit.console.exe" "$out/stundata.tests.dll" -noappdomain -parallel none -xml "$out/results.xml" || status=$?
python3 - "$out/results.xml" <<'PY'
import sys, xml.etree.ElementTree as ET
a = ET.parse(sys.argv[1]).getroot().find("assembly")
print(f"{a.get('passed')} passed, {a.get('failed')} failed, {a.get('skipped')} skipped")
PY
exit $status
