#!/bin/bash
# Builds the program and its tests and runs the tests under Mono and Xvfb against the local MariaDB.
# Installs and starts what is missing first (scripts/setup.sh). The schema in db/ is loaded afresh
# when database carpet is missing, under CI, or with FRESH_DB=1.
# BUILDROOT=/tmp/x keeps the build apart from others'; ONLY=TORVAVIK.Tests.<Part> runs one namespace.
set -e
cd "$(dirname "$0")/.."
KEEP_DB=1
if [ -n "$CI" ] || [ -n "$FRESH_DB" ]; then KEEP_DB=; fi
KEEP_DB=$KEEP_DB bash scripts/setup.sh
OUT=${BUILDROOT:-/tmp/torvavik-test}
dotnet build tests/TORVAVIK.Tests.vbproj -p:BuildRoot=$OUT -nologo -v q -clp:ErrorsOnly
BIN=$OUT/bin/TORVAVIK.Tests/Debug/net48
PKGS=$(dotnet nuget locals global-packages -l | sed "s/^global-packages: //")
cp "$PKGS"/xunit.runner.console/2.9.3/tools/net472/* "$BIN/"
filter=""
[ -n "$ONLY" ] && filter="-namespace $ONLY"
set +e
MONO_IOMAP=all xvfb-run -a -s "-screen 0 1280x1024x24" timeout ${TEST_TIMEOUT:-2400} mono "$BIN/xunit.console.exe" "$BIN/TORVAVIK.Tests.dll" -parallel none -noshadow $filter -xml "$OUT/results.xml"
rc=$?
python3 - "$OUT/results.xml" <<'PY'
import sys, xml.etree.ElementTree as ET
try:
    a = ET.parse(sys.argv[1]).getroot().find('assembly')
    print("%s passed, %s failed, %s skipped" % (a.get('passed'), int(a.get('failed')) + int(a.get('errors', 0)), a.get('skipped')))
except Exception as e:
    print("no results:", e)
PY
exit $rc
