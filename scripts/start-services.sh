#!/usr/bin/env bash
# Starts the stand-in for SQL Server: MariaDB (the store) and the TDS listener (stubs/SqlServer) in front of it,
# then creates the database from database/ (database/create.sh) when that exists. Idempotent.
#   OUT       folder for the build, data and logs (default build/)
#   SQL_PORT  TCP port of the SQL Server stand-in on 127.0.0.1 (default 1433)
#   MARIADB_PORT  MariaDB's own port on 127.0.0.1 (default 3307; the stand-in talks to it by socket)
#   SERVICES_PORT, SMTP_PORT, NAMI_PORT  the outside services' stand-in (defaults 8089, 2525, 8888)
set -euo pipefail
cd "$(dirname "$0")/.."
ROOT=$PWD
OUT=${OUT:-$ROOT/build}; mkdir -p "$OUT"; OUT=$(cd "$OUT" && pwd)
SQL_PORT=${SQL_PORT:-1433}
MARIADB_PORT=${MARIADB_PORT:-3307}
SERVICES_PORT=${SERVICES_PORT:-8089}; SMTP_PORT=${SMTP_PORT:-2525}; NAMI_PORT=${NAMI_PORT:-8888}
DATA=$OUT/mariadb; SOCK=$DATA/mariadb.sock; LOG=$OUT/log; mkdir -p "$LOG" "$DATA/tmp"
export DOTNET_CLI_TELEMETRY_OPTOUT=1 DOTNET_NOLOGO=1 DOTNET_SKIP_FIRST_TIME_EXPERIENCE=1

# 1. MariaDB, with its own data folder (no systemd here).
if ! mariadb-admin --socket="$SOCK" -uroot ping > /dev/null 2>&1; then
  if [ ! -d "$DATA/db/mysql" ]; then
    mkdir -p "$DATA/db"
    mariadb-install-db --no-defaults --user=root --datadir="$DATA/db" --auth-root-authentication-method=normal \
      --lower-case-table-names=1 > "$LOG/mariadb-install.log" 2>&1
  fi
  nohup mariadbd --no-defaults --user=root --datadir="$DATA/db" --socket="$SOCK" --port="$MARIADB_PORT" \
    --bind-address=127.0.0.1 --pid-file="$DATA/mariadb.pid" --tmpdir="$DATA/tmp" --lower-case-table-names=1 \
    --character-set-server=utf8mb4 --collation-server=utf8mb4_general_ci --max-allowed-packet=256M \
    --innodb-strict-mode=0 --log-error="$LOG/mariadb.log" > /dev/null 2>&1 &
  for i in $(seq 1 60); do mariadb-admin --socket="$SOCK" -uroot ping > /dev/null 2>&1 && break; sleep 1; done
  mariadb-admin --socket="$SOCK" -uroot ping > /dev/null || { echo "MariaDB did not start (see $LOG/mariadb.log)"; exit 1; }
fi

# 2. The SQL Server stand-in (built on its own: it is a net8.0 program, not a library of the parts). A running
#    one is restarted when its build has changed since it started.
answers() { (exec 3<>"/dev/tcp/127.0.0.1/$SQL_PORT") 2> /dev/null; }
dotnet build stubs/SqlServer/src/SqlServer.vbproj -nologo -v:q -clp:ErrorsOnly -p:BuildRoot="$OUT/" \
  -o "$OUT/sqlserver" > "$LOG/sqlserver-build.log" 2>&1 || { cat "$LOG/sqlserver-build.log"; exit 1; }
STAMP=$(md5sum "$OUT/sqlserver/SqlServer.dll" | cut -d' ' -f1)
if answers && [ -f "$OUT/sqlserver.pid" ] && [ "$(cat "$OUT/sqlserver.stamp" 2> /dev/null)" != "$STAMP" ]; then
  kill "$(cat "$OUT/sqlserver.pid")" 2> /dev/null || true
  for i in $(seq 1 20); do answers || break; sleep 0.5; done
fi
if ! answers; then
  SQLSERVER_PORT=$SQL_PORT SQLSERVER_MARIADB_SOCKET=$SOCK SQLSERVER_DATA="$OUT/sqlserver-data" \
    nohup dotnet "$OUT/sqlserver/SqlServer.dll" > "$LOG/sqlserver.log" 2>&1 &
  echo $! > "$OUT/sqlserver.pid"
  echo "$STAMP" > "$OUT/sqlserver.stamp"
  for i in $(seq 1 60); do answers && break; sleep 0.5; done
  answers || { echo "The SQL Server stand-in did not start (see $LOG/sqlserver.log)"; exit 1; }
fi

# 3. sqlcmd on PATH (scripts/sqlcmd sends a script through the stand-in).
ln -sf "$ROOT/scripts/sqlcmd" /usr/local/bin/sqlcmd 2> /dev/null || true
export SQLCMD_DLL="$OUT/sqlserver/SqlServer.dll"

# 4. The database, from database/ (T-SQL scripts), when its creation script exists.
if [ -x database/create.sh ] || [ -f database/create.sh ]; then
  SQL_PORT=$SQL_PORT bash database/create.sh > "$LOG/create-database.log" 2>&1 || { cat "$LOG/create-database.log"; exit 1; }
fi
# 5. The program's connection settings, where Classes reads them (the registry; Mono keeps it under ~/.mono/registry):
#    the stand-in as server, the database from database/, a SQL login (AppTyp 1), the language the program starts in.
RUN=$OUT/bin; [ "$OUT" = "$ROOT/build" ] && RUN=$ROOT/bin
if [ -f "$RUN/Classes.dll" ]; then
  set_value() { echo "Classes.ClsClasses.SetCommCurrentUserVar(Classes.ModClasses.ApplicationName, \"$1\", \"$2\");"; }
  H="http://127.0.0.1:$SERVICES_PORT"
  csharp -r:"$RUN/Classes.dll" -e "$(set_value DataPath "127.0.0.1,$SQL_PORT") $(set_value NameDB "${DB_NAME:-InventoryAccount}")
    $(set_value AppTyp 1) $(set_value UserName sa) $(set_value UserPassword "${DB_PASSWORD:-}") $(set_value Lang ar-Sa)
    $(set_value ActivationApiUrl "$H/api/activation/") $(set_value SmsApiUrl "$H/sms") $(set_value SmtpUrl "smtp://127.0.0.1:$SMTP_PORT")
    $(set_value DriveUploadUrl "$H/upload/drive/v3/files?uploadType=multipart") $(set_value ZatcaUrl "$H/e-invoicing/core/")
    $(set_value ZatcaApiUrl "$H/e-invoicing/") $(set_value WhatsAppGraphUrl "$H/v14.0/") $(set_value UltraMsgUrl "$H/")
    $(set_value WhatsAppGatewayUrl "$H/whatsapp")" > /dev/null
fi

# 6. The outside services' stand-in (e-invoicing, WhatsApp, SMS, activation, upload, mail, Nami terminal), which the
#    settings above point the program at.
if [ -f "$RUN/ServicesStandIn.exe" ] && ! (exec 3<>"/dev/tcp/127.0.0.1/$SERVICES_PORT") 2> /dev/null; then
  nohup mono "$RUN/ServicesStandIn.exe" --http-port "$SERVICES_PORT" --smtp-port "$SMTP_PORT" --nami-port "$NAMI_PORT" \
    --out "$OUT/services-out" > "$LOG/services.log" 2>&1 &
  echo $! > "$OUT/services.pid"
fi
echo "SQL Server stand-in on 127.0.0.1,$SQL_PORT (MariaDB on $SOCK); logs in $LOG"
