#!/bin/bash
# Stops what stubs/start.sh started: the SQL Server stand-in and its MariaDB.
DATA="${STANDIN_DATA:-/tmp/mais-standin}"
if [ -f "$DATA/standin.pid" ]; then
  kill "$(cat "$DATA/standin.pid")" 2>/dev/null
  rm -f "$DATA/standin.pid"
fi
if [ -f "$DATA/mariadb.pid" ]; then
  mariadb-admin --socket="$DATA/mysqld.sock" -u root shutdown 2>/dev/null || kill "$(cat "$DATA/mariadb.pid")" 2>/dev/null
fi
echo "Stopped."
