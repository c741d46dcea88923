#!/usr/bin/env bash
# Builds every part of the suite and runs all tests (see README.md).
set -eo pipefail
cd "$(dirname "$0")"
export MONO_IOMAP=all
if compgen -G "stubs/winapi/*.c" >/dev/null; then make -s -C stubs/winapi; fi
dotnet build POS.slnx -c Release -nologo -v q
runner=$(ls -d ~/.nuget/packages/xunit.runner.console/2.9.3/tools/net48)
dlls=$(ls tests/*/bin/Release/net48/*Tests.dll)
set +e
# A test that hangs ends the run after half an hour (the whole run takes about five minutes);
# xunit names a test still running after two minutes.
run=(timeout 1800 xvfb-run -a -s "-screen 0 1024x768x24" mono "$runner/xunit.console.exe" $dlls -noshadow -parallel none -xml results.xml)
# In a network namespace of its own where allowed: POSSimple's fixed event port 55561 then clashes
# with no program running on the machine.
if unshare -n ip link set lo up 2>/dev/null; then run=(unshare -n sh -c 'ip link set lo up && exec "$@"' sh "${run[@]}"); fi
"${run[@]}"
code=$?
set -e
python3 - <<'PY'
import xml.etree.ElementTree as ET
r = ET.parse("results.xml").getroot()
p = sum(int(a.get("passed", 0)) for a in r.iter("assembly"))
f = sum(int(a.get("failed", 0)) for a in r.iter("assembly"))
s = sum(int(a.get("skipped", 0)) for a in r.iter("assembly"))
print(f"{p} passed, {f} failed" + (f", {s} skipped" if s else ""))
PY
exit $code
