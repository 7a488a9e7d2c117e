#!/usr/bin/env bash
# Creates the program's database from scratch through sqlcmd (the SQL Server stand-in's sqlcmd
# in scripts/ beside it, else the one on PATH): drops it when it exists, creates it, then runs the scripts in order:
#   01_tables.sql 02_views.sql 03_procedures.sql 04_seed.sql
# Settings (environment, with defaults):
#   DB_SERVER    server,port      (default 127.0.0.1,$SQL_PORT or 127.0.0.1,1433)
#   DB_USER      login            (default sa)
#   DB_PASSWORD  password         (default empty)
#   DB_NAME      database name    (default InventoryAccount)
set -euo pipefail
HERE=$(cd "$(dirname "$0")" && pwd)
DB_SERVER=${DB_SERVER:-127.0.0.1,${SQL_PORT:-1433}}
DB_USER=${DB_USER:-sa}
DB_PASSWORD=${DB_PASSWORD:-}
DB_NAME=${DB_NAME:-InventoryAccount}
SQLCMD=${SQLCMD:-$HERE/../scripts/sqlcmd}
if [ ! -x "$SQLCMD" ]; then SQLCMD=sqlcmd; fi
case "$DB_NAME" in *[!A-Za-z0-9_]*) echo "DB_NAME may hold letters, digits and _ only" >&2; exit 2;; esac

run() { "$SQLCMD" -S "$DB_SERVER" -U "$DB_USER" -P "$DB_PASSWORD" -b "$@"; }

run -d master -Q "IF DB_ID(N'$DB_NAME') IS NOT NULL DROP DATABASE [$DB_NAME]"
run -d master -Q "CREATE DATABASE [$DB_NAME]"
for f in 01_tables.sql 02_views.sql 03_procedures.sql 04_seed.sql; do
  echo "== $f"
  run -d "$DB_NAME" -i "$HERE/$f"
done
echo "Database $DB_NAME created on $DB_SERVER"
