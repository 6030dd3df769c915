#!/usr/bin/env bash
# Builds the program, the SQL Server stand-in and the tests; starts MariaDB, the stand-in, the PDF
# printer and a display where they are not running; runs the tests under Mono and ends with the
# line "N passed, N failed".
set -e
root=$(cd "$(dirname "$0")/.." && pwd)
cd "$root"
dotnet build stubs/SqlServer/SqlServer.vbproj -o stubs/SqlServer/bin -v q -nologo
dotnet build tests/Brivaria.Tests.vbproj -o build/tests -v q -nologo
bash scripts/sqlserver.sh
bash scripts/printer.sh
. "$root/scripts/session.sh"
runner=$(dotnet nuget locals global-packages -l | sed 's/^global-packages: //')/xunit.runner.console/2.9.3/tools/net472/xunit.console.exe
cd build/tests
set +e
rm -f results.xml
mono "$runner" Brivaria.Tests.dll -parallel none -noappdomain -xml results.xml "$@"
rc=$?
set -e
# The verdict is the runner's results: Mono's libgdiplus has been seen to crash while the process
# ends, after every result was written.
python3 - "$rc" <<'PY'
import sys, xml.etree.ElementTree as ET
a = ET.parse('results.xml').getroot().find('assembly')
failed = int(a.get('failed')) + int(a.get('errors', 0))
print(f"{a.get('passed')} passed, {failed} failed, {a.get('skipped')} skipped")
if sys.argv[1] != '0' and failed == 0:
    print(f"(the test process ended with code {sys.argv[1]} after writing all results)")
sys.exit(1 if failed or int(a.get('total')) == 0 else 0)
PY
