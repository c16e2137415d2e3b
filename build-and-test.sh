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
set +e
xvfb-run -a mono "$runner" tests/bin/Debug/LoadCap.Tests.dll -noshadow -xml tests/bin/results.xml
rc=$?
set -e
python3 - <<'PY'
import xml.etree.ElementTree as ET
a = ET.parse("tests/bin/results.xml").getroot().find("assembly")
print(f"{a.get('passed')} passed, {int(a.get('failed')) + int(a.get('errors'))} failed, {a.get('skipped')} skipped")
PY
exit $rc
