#!/bin/bash
# SQL Server stand-in: starts a private MariaDB on 127.0.0.1:3306 for the HotelGXIF database.
# (SQLSTANDIN_PORT: another port, for a second work copy.) Creates the database and the user sa (password SERVER_DBPSW of src/App.config) and loads
# src/Database/*.sql in name order when the database is new (or with --fresh). Starts no second server.
set -e
HERE="$(cd "$(dirname "$0")" && pwd)"
ROOT="$(cd "$HERE/../.." && pwd)"
DATA="$HERE/data"
SOCK="$DATA/mysqld.sock"
PSW="$(sed -n 's/.*key="SERVER_DBPSW" value="\([^"]*\)".*/\1/p' "$ROOT/src/App.config")"
ask() { mariadb --protocol=socket -S "$SOCK" -uroot "$@"; }

NEW=0
if mariadb-admin --protocol=socket -S "$SOCK" -uroot ping >/dev/null 2>&1; then
  echo "database stand-in already running"
else
if [ ! -d "$DATA/mysql" ]; then
  mkdir -p "$DATA"
  mariadb-install-db --user=root --datadir="$DATA" --auth-root-authentication-method=socket >/dev/null
  NEW=1
fi
mariadbd --user=root --datadir="$DATA" --socket="$SOCK" --pid-file="$DATA/mysqld.pid" \
  --bind-address=127.0.0.1 --port="${SQLSTANDIN_PORT:-3306}" --lower-case-table-names=1 \
  --character-set-server=utf8mb4 --collation-server=utf8mb4_general_ci \
  --sql-mode="NO_BACKSLASH_ESCAPES,PIPES_AS_CONCAT,NO_ENGINE_SUBSTITUTION" \
  --log-error="$DATA/mysqld.err" --skip-log-bin >/dev/null 2>&1 &
for i in $(seq 1 60); do
  ask -e "select 1" >/dev/null 2>&1 && break
  sleep 1
done
fi
# --fresh (the tests): the database is built anew from src/Database
[ "$1" = --fresh ] && ask -e "DROP DATABASE IF EXISTS HotelGXIF"
if [ "$NEW" = 1 ] || [ "$(ask -N -e "select count(*) from information_schema.tables where table_schema='hotelgxif'" 2>/dev/null)" = 0 ] || ! ask -e "use HotelGXIF" >/dev/null 2>&1; then
  ask -e "CREATE DATABASE IF NOT EXISTS HotelGXIF CHARACTER SET utf8mb4 COLLATE utf8mb4_general_ci;
    CREATE USER IF NOT EXISTS 'sa'@'%' IDENTIFIED BY '$PSW';
    CREATE USER IF NOT EXISTS 'sa'@'localhost' IDENTIFIED BY '$PSW';
    GRANT ALL ON *.* TO 'sa'@'%'; GRANT ALL ON *.* TO 'sa'@'localhost'; FLUSH PRIVILEGES;"
  for f in "$ROOT"/src/Database/*.sql; do
    [ -e "$f" ] || continue
    echo "loading $(basename "$f")"
    ask --default-character-set=utf8mb4 HotelGXIF < "$f"
  done
fi
echo "database stand-in running on 127.0.0.1:3306"
