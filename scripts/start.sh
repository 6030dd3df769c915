#!/usr/bin/env bash
# Starts Brivaria: the databases and the SQL Server stand-in, the PDF printer stand-in, a display,
# then the program under Mono. Log in as admin / admin.
set -e
root=$(cd "$(dirname "$0")/.." && pwd)
app=$root/build/app
port=${TDS_PORT:-14330}
cd "$root"
if [ ! -f "$app/Brivaria.exe" ] || [ -n "$(find src \( -name obj -o -name bin \) -prune -o -newer "$app/Brivaria.exe" -type f -print -quit)" ]; then
  dotnet build src/Brivaria.vbproj -c Release -o "$app"
fi
[ -f stubs/SqlServer/bin/SqlServer.dll ] || dotnet build stubs/SqlServer/SqlServer.vbproj -o stubs/SqlServer/bin
bash scripts/sqlserver.sh
bash scripts/printer.sh
# dbconnect reads the server name from this path; under Mono it is a file of that literal name in
# the working directory. The Arathi database (elnemexConnect) is the setting arathi_server.
printf '127.0.0.1,%s' "$port" >"$app/C:\\\\Shivas Infotech\\config.txt"
sed -i "/name=\"arathi_server\"/,/<\/value>/ s|<value>.*</value>|<value>127.0.0.1,$port</value>|" "$app/Brivaria.exe.config"
. "$root/scripts/session.sh"
cd "$app"
exec mono Brivaria.exe "$@"
