#!/bin/sh
# Starts the licence-server stand-in on this machine: ./start.sh [port]  (default 8731).
# Builds it first when its exe is missing; the program's endpoint is http://localhost:PORT/svc.asmx.
cd "$(dirname "$0")" || exit 1
exe=bin/Debug/net48/LicenceServer.exe
[ -f "$exe" ] || dotnet build -nologo -v q LicenceServer.csproj >/dev/null || exit 1
exec mono "$exe" "${1:-8731}"
