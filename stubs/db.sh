#!/usr/bin/env bash
# Stand-in for the SQL Server that holds PriteVik: starts a private MariaDB server as root on its
# own datadir, socket and loopback port (those of the ConnectionString setting) unless it is
# running, then loads src/PriteVik.sql and any SQL files given as arguments.
set -eu
here=$(cd "$(dirname "$0")" && pwd)
dir=${BELVANEX_DB_DIR:-/tmp/belvanex-db}
sock=$dir/mysqld.sock
if ! mariadb-admin --socket="$sock" -uroot ping >/dev/null 2>&1; then
  if [ ! -d "$dir/data/mysql" ]; then
    mkdir -p "$dir/data"
    mariadb-install-db --user=root --datadir="$dir/data" --auth-root-authentication-method=normal >"$dir/install.log" 2>&1
  fi
  mariadbd --user=root --datadir="$dir/data" --socket="$sock" --pid-file="$dir/mysqld.pid" \
    --bind-address=127.0.0.1 --port=3316 --skip-log-bin >"$dir/server.log" 2>&1 &
  for _ in $(seq 60); do
    mariadb-admin --socket="$sock" -uroot ping >/dev/null 2>&1 && break
    sleep 1
  done
fi
for f in "$here/../src/PriteVik.sql" "$@"; do
  mariadb --socket="$sock" -uroot < "$f"
done
