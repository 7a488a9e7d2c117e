#!/usr/bin/env bash
# Stops the stand-ins that scripts/start-services.sh started: the outside services, SQL Server (the TDS listener) and
# the MariaDB it runs on.
cd "$(dirname "$0")/.."
OUT=${OUT:-$PWD/build}
if [ -f "$OUT/services.pid" ]; then kill "$(cat "$OUT/services.pid")" 2> /dev/null; rm -f "$OUT/services.pid"; fi
if [ -f "$OUT/sqlserver.pid" ]; then kill "$(cat "$OUT/sqlserver.pid")" 2> /dev/null; rm -f "$OUT/sqlserver.pid"; fi
if [ -f "$OUT/mariadb/mariadb.pid" ]; then
  mariadb-admin --socket="$OUT/mariadb/mariadb.sock" -uroot shutdown 2> /dev/null || kill "$(cat "$OUT/mariadb/mariadb.pid")" 2> /dev/null
fi
exit 0
