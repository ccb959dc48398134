#!/bin/bash
# Builds the solution and runs every test assembly (NNN_Name/tests) under Mono with xunit's console runner.
# Ends with one line "N passed, N failed"; exits non-zero when a test fails or none ran.
set -eo pipefail
cd "$(dirname "$0")"
export MONO_IOMAP=all
dotnet build BackEnd.sln -c Debug -nologo -v q -clp:ErrorsOnly
runner=$(ls ~/.nuget/packages/xunit.runner.console/2.9.3/tools/net472/xunit.console.exe)
out=$(mktemp -d)
# The ODBC data sources that the tests save (GMain, GReportClient, ...) stay in a registry of this run, not in
# Mono's machine registry (/etc/mono/registry), where programs started later would find them.
export MONO_REGISTRY_PATH="$out/registry"
asms=$(ls -1 */tests/bin/Debug/net48/*.Tests.dll 2>/dev/null || true)
[ -n "$asms" ] || { echo "0 passed, 0 failed"; echo "no test assembly"; exit 1; }
i=0
for a in $asms; do
  i=$((i+1))
  # An assembly whose run hangs or dies before its results are written (seen now and then with the in-process
  # SOAP host under Mono) is run once more.
  for try in 1 2; do
    rc=0; (cd "$(dirname "$a")" && timeout 300 xvfb-run -a mono "$runner" "$(basename "$a")" -noshadow -parallel none -xml "$out/$i.xml") || rc=$?
    [ "$rc" = 124 ] || [ ! -s "$out/$i.xml" ] || break
    echo "$a: no result, exit code $rc (try $try)"; rm -f "$out/$i.xml"
  done
  [ -s "$out/$i.xml" ] || { echo "$a: no result (crashed or timed out)"; echo "$a" > "$out/$i.missing"; }
done
python3 - "$out" <<'PY'
import sys, glob, xml.etree.ElementTree as ET
p = f = 0
for x in glob.glob(sys.argv[1] + "/*.xml"):
    for a in ET.parse(x).getroot().iter("assembly"):
        p += int(a.get("passed", 0)); f += int(a.get("failed", 0)) + int(a.get("errors", 0))
f += len(glob.glob(sys.argv[1] + "/*.missing"))
print(f"{p} passed, {f} failed")
sys.exit(1 if f or p == 0 else 0)
PY
