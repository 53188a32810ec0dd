#!/usr/bin/env bash
# Build and test: installs what is missing, builds, starts the stand-in domain controller, the database and the
# web host, runs the tests under Mono, stops what it started and ends with "N passed, N failed".
source "$(dirname "$0")/host/env.sh"
trap down EXIT
up || exit 1
runner=$(ls -d ~/.nuget/packages/xunit.runner.console/2.9.3/tools/net472)/xunit.console.exe
mono "$runner" "$ROOT/tests/bin/Debug/net48/Tests.dll" -noshadow -noappdomain -xml "$RUN/results.xml" "$@"
python3 - "$RUN/results.xml" <<'PY'
import sys, xml.etree.ElementTree as ET
a = ET.parse(sys.argv[1]).getroot().find('assembly')
passed, failed = int(a.get('passed')), int(a.get('failed')) + int(a.get('errors', 0))
print(f"{passed} passed, {failed} failed")
sys.exit(1 if failed or not passed else 0)
PY
