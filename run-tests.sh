#!/usr/bin/env bash
# Builds every part and runs the tests under Mono and X (Xvfb where there is no screen).
set -euo pipefail
cd "$(dirname "$0")"
export MONO_IOMAP=all
export SL_SESSION="${SL_SESSION:-Server=127.0.0.1;Port=3306;Database=nationalaccounts;User ID=na;Password=na;SslMode=None|UserId=SYSADMIN;CpnyID=NA10;BaseCuryID=USD}"
dotnet build NationalAccounts.slnx -nologo -v q
runner=$(ls ~/.nuget/packages/xunit.runner.console/2.9.3/tools/net472/xunit.console.exe)
x=(); xdpyinfo >/dev/null 2>&1 || x=(xvfb-run -a -s "-screen 0 1280x1024x24")
status=0
rm -f bin/tests/results.xml
"${x[@]}" mono "$runner" bin/tests/Tests.dll -noappdomain -parallel none -xml bin/tests/results.xml "$@" || status=$?
python3 - <<'PY'
import xml.etree.ElementTree as ET
a = ET.parse('bin/tests/results.xml').getroot().find('assembly')
print(f"{a.get('passed')} passed, {int(a.get('failed')) + int(a.get('errors', 0))} failed, {a.get('skipped')} skipped")
PY
exit $status
