#!/usr/bin/env bash
# Starts MariaDB (scripts/mariadb.sh) and the SQL Server stand-in (stubs/SqlServer), unless the stand-in already listens.
# TDS port: $TDS_PORT (default 14330); MariaDB port: $MARIADB_PORT (default 3307); log: $BRIVARIA_STATE/sqlserver.log.
# The stand-in must be built first: dotnet build stubs/SqlServer/SqlServer.vbproj -o stubs/SqlServer/bin
set -e
root=$(cd "$(dirname "$0")/.." && pwd)
state=${BRIVARIA_STATE:-/tmp/brivaria}
port=${TDS_PORT:-14330}
bash "$root/scripts/mariadb.sh"
listening() { ss -ltnH "sport = :$port" | grep -q .; }
if listening; then exit 0; fi
dll=$root/stubs/SqlServer/bin/SqlServer.dll
if [ ! -f "$dll" ]; then
  echo "SQL Server stand-in not built: dotnet build stubs/SqlServer/SqlServer.vbproj -o stubs/SqlServer/bin" >&2
  exit 1
fi
mkdir -p "$state"
nohup dotnet "$dll" --port "$port" --mysql "Server=127.0.0.1;Port=${MARIADB_PORT:-3307};User ID=root" \
  --schema brivaria="$root/db/brivaria.sql" --schema brivaria_bak="$root/db/brivaria.sql" \
  --schema temple="$root/stubs/SqlServer/temple.sql" >>"$state/sqlserver.log" 2>&1 </dev/null &
pid=$!
for i in $(seq 1 240); do
  if listening; then echo $pid >"$state/sqlserver.pid"; exit 0; fi
  kill -0 $pid 2>/dev/null || break
  sleep 0.5
done
echo "SQL Server stand-in did not start on port $port; see $state/sqlserver.log" >&2
exit 1
