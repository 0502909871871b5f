#!/bin/bash
# Starts the stand-ins' background services: MariaDB (the store behind the SQL Server stand-in)
# and the SQL Server stand-in itself (TDS on 127.0.0.1:1433, instance lookup on UDP 1434).
# Waits until both answer. Stop them again with stubs/stop.sh.
# STANDIN_DATA (default /tmp/mais-standin) holds MariaDB's data, its socket, the pid files and logs.
set -e
HERE="$(cd "$(dirname "$0")" && pwd)"
DATA="${STANDIN_DATA:-/tmp/mais-standin}"
SOCK="$DATA/mysqld.sock"
mkdir -p "$DATA"

export DOTNET_CLI_TELEMETRY_OPTOUT=1 DOTNET_NOLOGO=1

# --- MariaDB, with a data folder of its own and lower_case_table_names=1 ---
if ! mariadb-admin --socket="$SOCK" -u root ping >/dev/null 2>&1; then
  if [ ! -d "$DATA/mariadb/mysql" ]; then
    mariadb-install-db --no-defaults --datadir="$DATA/mariadb" --user="$(id -un)" \
      --auth-root-authentication-method=normal --skip-test-db \
      --lower-case-table-names=1 >"$DATA/mariadb-install.log" 2>&1
  fi
  setsid mariadbd --no-defaults --datadir="$DATA/mariadb" --socket="$SOCK" --skip-networking \
    --user="$(id -un)" --pid-file="$DATA/mariadb.pid" --log-error="$DATA/mariadb.err" \
    --lower-case-table-names=1 --character-set-server=utf8mb4 --collation-server=utf8mb4_general_ci \
    </dev/null >/dev/null 2>&1 &
  for i in $(seq 1 60); do
    mariadb-admin --socket="$SOCK" -u root ping >/dev/null 2>&1 && break
    sleep 0.5
  done
  mariadb-admin --socket="$SOCK" -u root ping >/dev/null 2>&1 || { echo "MariaDB did not start; see $DATA/mariadb.err" >&2; exit 1; }
fi

# --- the SQL Server stand-in ---
if [ ! -f "$HERE/SqlServer/bin/SqlServerStandIn.dll" ] || [ -n "$(find "$HERE/SqlServer" -name '*.cs' -newer "$HERE/SqlServer/bin/SqlServerStandIn.dll")" ]; then
  dotnet build "$HERE/SqlServer/SqlServer.csproj" -c Release -v q -nologo >"$DATA/standin-build.log" 2>&1 || { cat "$DATA/standin-build.log" >&2; exit 1; }
fi
if ! (exec 3<>/dev/tcp/127.0.0.1/1433) 2>/dev/null; then
  STANDIN_MARIADB="Server=$SOCK;Protocol=Unix;User ID=root;Password=" \
    setsid dotnet "$HERE/SqlServer/bin/SqlServerStandIn.dll" "$HERE/SqlServer/standin.json" \
    </dev/null >>"$DATA/standin.log" 2>&1 &
  echo $! >"$DATA/standin.pid"
  for i in $(seq 1 60); do
    (exec 3<>/dev/tcp/127.0.0.1/1433) 2>/dev/null && break
    sleep 0.5
  done
  (exec 3<>/dev/tcp/127.0.0.1/1433) 2>/dev/null || { echo "SQL Server stand-in did not start; see $DATA/standin.log" >&2; exit 1; }
fi
echo "MariaDB ($SOCK) and the SQL Server stand-in (127.0.0.1:1433) are running."
