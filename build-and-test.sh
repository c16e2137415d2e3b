#!/bin/bash
# Builds LoadCap's parts and runs the tests under Mono (installs the Debian packages when missing).
set -e
cd "$(dirname "$0")"
need=""
for p in mono-devel libmono-system-windows-forms4.0-cil libgdiplus xvfb xauth xdotool; do
  dpkg -s "$p" >/dev/null 2>&1 || need="$need $p"
done
if [ -n "$need" ]; then
  apt-get update -qq && DEBIAN_FRONTEND=noninteractive apt-get install -y -qq $need >/dev/null
fi
dotnet build tests/LoadCap.Tests.vbproj -nologo -v:q -clp:NoSummary
dotnet build LoadCap.slnx -nologo -v:q -clp:NoSummary
# the runner sits beside the tests, so that the program's folder (My.Application.Info.DirectoryPath) is theirs
cp "${NUGET_PACKAGES:-$HOME/.nuget/packages}"/xunit.runner.console/2.9.3/tools/net48/* tests/bin/Debug/
runner=tests/bin/Debug/xunit.console.exe
export MONO_IOMAP=all
# The program keeps its state in modules, one set per process, as when it runs: each test class runs in a process of
# its own, one after another.
rm -f tests/bin/results-*.xml
rc=0
for f in tests/*Tests.vb; do
  class=$(basename "$f" .vb)
  timeout 600 xvfb-run -a mono "$runner" tests/bin/Debug/LoadCap.Tests.dll -noshadow -class "LoadCap.Tests.$class" -xml "tests/bin/results-$class.xml" || rc=1
done
python3 - <<'PY'
import glob, xml.etree.ElementTree as ET
passed = failed = skipped = 0
for f in glob.glob("tests/bin/results-*.xml"):
    a = ET.parse(f).getroot().find("assembly")
    passed += int(a.get("passed")); failed += int(a.get("failed")) + int(a.get("errors")); skipped += int(a.get("skipped"))
print(f"{passed} passed, {failed} failed, {skipped} skipped")
PY
exit $rc
