#!/usr/bin/env bash
# Stand-in for the suite's Oracle server: a PostgreSQL cluster of its own (Debian's
# PostgreSQL 15), run as the postgres user on 127.0.0.1:54391, with user "mate".
# Usage: stubs/pgsetup.sh [database [extra.sql ...]]
#   Starts the cluster (made on first use); a database (default "mate") that is not there yet
#   is created from src/DB/schema.sql and the extra SQL files given.
set -euo pipefail
here=$(cd "$(dirname "$0")" && pwd)
PGBIN=$(ls -d /usr/lib/postgresql/*/bin | sort -V | tail -1)
PGDATA=${MT0591_PGDATA:-/tmp/mt0591-pgdata}
PORT=54391
db=${1:-mate}
shift || true
as_pg() { runuser -u postgres -- "$@"; }

if [ ! -f "$PGDATA/PG_VERSION" ]; then
  mkdir -p "$PGDATA" && chown postgres: "$PGDATA" && chmod 700 "$PGDATA"
  as_pg "$PGBIN/initdb" -D "$PGDATA" -U mate --auth=trust -E UTF8 --locale=C.UTF-8 >/dev/null
fi
if ! as_pg "$PGBIN/pg_ctl" -D "$PGDATA" status >/dev/null 2>&1; then
  as_pg "$PGBIN/pg_ctl" -D "$PGDATA" -l "$PGDATA/server.log" -w \
    -o "-c listen_addresses=127.0.0.1 -c port=$PORT -c unix_socket_directories=$PGDATA" start >/dev/null
fi
psql_() { psql -h 127.0.0.1 -p $PORT -U mate -v ON_ERROR_STOP=1 -q "$@"; }
if [ -z "$(psql_ -d postgres -tAc "SELECT 1 FROM pg_database WHERE datname = '$db'")" ]; then
  psql_ -d postgres -c "CREATE DATABASE $db"
  psql_ -d "$db" -f "$here/../src/DB/schema.sql"
  for f in "$@"; do psql_ -d "$db" -f "$f"; done
fi
echo "database $db ready on 127.0.0.1:$PORT"
