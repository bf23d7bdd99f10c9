#!/usr/bin/env bash
# Starts a local MariaDB for dorveLix on 127.0.0.1:PORT with its data in DIR, unless one runs there,
# and loads the schema (src/schema.sql, stubs/library.sql) into a new data folder.
# Usage: scripts/db.sh DIR PORT     Prints "new" when the data folder was just made.
set -e
root=$(cd "$(dirname "$0")/.." && pwd)
dir=$(mkdir -p "$1" && cd "$1" && pwd); port=$2
sock="$dir/mysqld.sock"
client() { mariadb --socket="$sock" -uroot "$@"; }
if client -e 'SELECT 1' >/dev/null 2>&1; then exit 0; fi
new=""
if [ ! -d "$dir/data/mysql" ]; then
  mariadb-install-db --datadir="$dir/data" --user=root --auth-root-authentication-method=socket >/dev/null
  new=1
fi
mariadbd --no-defaults --datadir="$dir/data" --socket="$sock" --port="$port" --bind-address=127.0.0.1 \
  --user=root --pid-file="$dir/mysqld.pid" --log-error="$dir/error.log" --lower-case-table-names=1 \
  --sql-mode=STRICT_TRANS_TABLES,ERROR_FOR_DIVISION_BY_ZERO,NO_ENGINE_SUBSTITUTION \
  --character-set-server=utf8mb4 --collation-server=utf8mb4_general_ci >/dev/null 2>&1 &
for i in $(seq 60); do client -e 'SELECT 1' >/dev/null 2>&1 && break; sleep 0.5; done
if [ -n "$new" ]; then
  client < "$root/src/schema.sql"
  client < "$root/stubs/library.sql"
  client -e "CREATE USER 'dorvelix'@'127.0.0.1' IDENTIFIED BY 'dorvelix'; GRANT ALL ON *.* TO 'dorvelix'@'127.0.0.1';"
  echo new
fi
