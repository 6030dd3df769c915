#!/usr/bin/env bash
# Starts a private MariaDB server for the SQL Server stand-in, if it is not running yet.
# State folder: $BRIVARIA_STATE (default /tmp/brivaria); TCP port: $MARIADB_PORT (default 3307).
# root has no password and is reached on 127.0.0.1 only.
set -e
state=${BRIVARIA_STATE:-/tmp/brivaria}
port=${MARIADB_PORT:-3307}
data=$state/mysql
sock=$state/mysqld.sock
mkdir -p "$state"
if ! command -v mariadbd >/dev/null 2>&1 && [ ! -x /usr/sbin/mariadbd ]; then
  apt-get update -qq && DEBIAN_FRONTEND=noninteractive apt-get install -y -qq mariadb-server >/dev/null
fi
export PATH=$PATH:/usr/sbin
if mariadb-admin --socket="$sock" -uroot ping >/dev/null 2>&1; then exit 0; fi
if [ ! -d "$data/mysql" ]; then
  mariadb-install-db --no-defaults --datadir="$data" --user=root --auth-root-authentication-method=normal >"$state/install.log" 2>&1
fi
mariadbd --no-defaults --datadir="$data" --socket="$sock" --port="$port" --bind-address=127.0.0.1 \
  --user=root --pid-file="$state/mysqld.pid" --log-error="$state/mysqld.err" --skip-log-bin \
  --character-set-server=utf8mb4 --collation-server=utf8mb4_general_ci >/dev/null 2>&1 &
for i in $(seq 1 60); do
  mariadb-admin --socket="$sock" -uroot ping >/dev/null 2>&1 && exit 0
  sleep 0.5
done
echo "MariaDB did not start; see $state/mysqld.err" >&2
exit 1
