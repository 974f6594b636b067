#!/usr/bin/env bash
# Starts QuaneRex: the MariaDB store (created with the sample store when missing), the licence-server
# stand-in, then the program under Mono (on an X display; under Xvfb when there is none).
set -euo pipefail
cd "$(dirname "$0")"
export MONO_IOMAP=all
bash stubs/database/start-db.sh
exe=quaneRex/src/bin/Release/net48/quaneRex.exe
[ -f "$exe" ] || dotnet build quaneRex/src/quaneRex.vbproj -c Release -nologo -v q
dotnet build stubs/LicenceServer/LicenceServer.csproj -c Release -nologo -v q >/dev/null
(mono stubs/LicenceServer/bin/Release/net48/LicenceServer.exe 8731 >/dev/null 2>&1 &)
cd "$(dirname "$exe")"
if [ -n "${DISPLAY:-}" ]; then exec mono quaneRex.exe; else exec xvfb-run -a mono quaneRex.exe; fi
