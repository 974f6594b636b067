#!/usr/bin/env bash
# Builds every project and runs all tests under Mono (screens headless under Xvfb) against the local MariaDB store.
set -euo pipefail
cd "$(dirname "$0")"
export MONO_IOMAP=all
# The tests get a fresh store of their own (nop_test), so the program's database nop is left alone.
bash stubs/database/start-db.sh
mariadb --protocol=socket -uroot -e "DROP DATABASE IF EXISTS nop_test"
bash stubs/database/start-db.sh nop_test
dotnet build QuaneRex.slnx -c Release -nologo -v q
# The licence-server stand-in runs for the tests and is ended with them, by its own process id.
mono stubs/LicenceServer/bin/Release/net48/LicenceServer.exe 8731 >/dev/null 2>&1 &
licence_server=$!
trap 'kill "$licence_server" 2>/dev/null || true' EXIT
runner=$(dirname "$(ls "${NUGET_PACKAGES:-$HOME/.nuget/packages}"/xunit.runner.console/2.9.3/tools/net48/xunit.console.exe)")
rm -rf TestResults; mkdir -p TestResults
status=0
for dll in tests/*/bin/Release/net48/*.Tests.dll; do
  name=$(basename "$dll" .dll)
  # The runner sits beside the tests, so that Application.StartupPath is the program's folder.
  cp "$runner"/* "$(dirname "$dll")"/
  sed -i 's/initial catalog=nop;/initial catalog=nop_test;/' "$dll.config"
  rm -f "$(dirname "$dll")/app_data/quaneRexLanguage.sdf"   # made afresh from its .sql on first use
  (cd "$(dirname "$dll")" && xvfb-run -a mono xunit.console.exe "$(basename "$dll")" -noshadow -parallel none -xml "$OLDPWD/TestResults/$name.xml") || status=1
done
python3 - TestResults/*.xml <<'PY'
import sys, xml.etree.ElementTree as ET
p = f = s = 0
for x in sys.argv[1:]:
    for a in ET.parse(x).getroot().iter("assembly"):
        p += int(a.get("passed", 0)); f += int(a.get("failed", 0)) + int(a.get("errors", 0)); s += int(a.get("skipped", 0))
print(f"{p} passed, {f} failed, {s} skipped")
PY
exit $status
