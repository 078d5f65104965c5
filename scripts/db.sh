#!/usr/bin/env bash
# Starts or stops the database the program talks to: a private PostgreSQL cluster under run/
# (created and loaded from database/schema.sql, each screen group's database/tables-*.sql (the
# row order's tables-orden.sql last) and database/seed.sql when new) and the SQL Server
# stand-in (stubs/SqlServer), which speaks TDS on 127.0.0.1 and hands the T-SQL on to PostgreSQL.
#   scripts/db.sh start | stop | status | reset (drops the cluster, so the next start loads the schema anew)
# Ports: ELRIVO_SQL_PORT (TDS, default 1433, the one BD/src/Total.xml names),
#        ELRIVO_PG_PORT (PostgreSQL, default 54329, 127.0.0.1 only); ELRIVO_RUN (default run/).
set -euo pipefail
ROOT="$(cd "$(dirname "$0")/.." && pwd)"
RUN="${ELRIVO_RUN:-$ROOT/run}"
SQL_PORT="${ELRIVO_SQL_PORT:-1433}"
PG_PORT="${ELRIVO_PG_PORT:-54329}"
DB=elrivo
PGBIN=/usr/lib/postgresql/15/bin
[ -x "$PGBIN/pg_ctl" ] || PGBIN="$(dirname "$(command -v pg_ctl)")"
mkdir -p "$RUN"
PGDATA="$RUN/pgdata"

# PostgreSQL refuses to run as root: run its tools as the postgres user, which owns the cluster.
as_pg() {
  if [ "$(id -u)" = 0 ]; then runuser -u postgres -- "$@"; else "$@"; fi
}
if [ "$(id -u)" = 0 ] && ! runuser -u postgres -- test -w "$RUN" 2>/dev/null; then
  chown postgres: "$RUN" 2>/dev/null || true
  if ! runuser -u postgres -- test -w "$RUN" 2>/dev/null; then
    # The work tree is out of the postgres user's reach: keep the cluster in a folder it owns.
    PGDATA="${TMPDIR:-/tmp}/elrivo-pgdata"
  fi
fi
PSQL=("$PGBIN/psql" -X -q -h 127.0.0.1 -p "$PG_PORT" -U postgres -v ON_ERROR_STOP=1)

start_pg() {
  if as_pg "$PGBIN/pg_ctl" -D "$PGDATA" status >/dev/null 2>&1; then return; fi
  if [ ! -f "$PGDATA/PG_VERSION" ]; then
    mkdir -p "$PGDATA"; [ "$(id -u)" = 0 ] && chown postgres: "$PGDATA"
    as_pg "$PGBIN/initdb" -D "$PGDATA" -U postgres -A trust -E UTF8 --locale=C.UTF-8 >"$RUN/initdb.log" 2>&1 \
      || { cat "$RUN/initdb.log"; exit 1; }
  fi
  as_pg "$PGBIN/pg_ctl" -D "$PGDATA" -w -t 60 -l "$PGDATA/server.log" \
    -o "-p $PG_PORT -c listen_addresses=127.0.0.1 -c unix_socket_directories='' -c fsync=off" start >/dev/null \
    || { cat "$PGDATA/server.log"; exit 1; }
  if [ -z "$("${PSQL[@]}" -d postgres -tAc "SELECT 1 FROM pg_database WHERE datname='$DB'")" ]; then
    "${PSQL[@]}" -d postgres -c "CREATE DATABASE $DB"
    "${PSQL[@]}" -d "$DB" -f "$ROOT/database/schema.sql" $(for f in "$ROOT"/database/tables-*.sql; do [ -f "$f" ] && [ "${f##*/}" != tables-orden.sql ] && printf -- '-f %s ' "$f"; done) -f "$ROOT/database/tables-orden.sql" -f "$ROOT/database/seed.sql" >"$RUN/load.log" 2>&1 \
      || { cat "$RUN/load.log"; "${PSQL[@]}" -d postgres -c "DROP DATABASE $DB"; exit 1; }
  fi
}

start_standin() {
  if [ -f "$RUN/sqlserver.pid" ] && kill -0 "$(cat "$RUN/sqlserver.pid")" 2>/dev/null; then return; fi
  local dll="$ROOT/stubs/SqlServer/bin/Debug/SqlServerStandIn.dll"
  if [ ! -f "$dll" ] || [ -n "$(find "$ROOT/stubs/SqlServer" -maxdepth 1 -newer "$dll" \( -name '*.cs' -o -name '*.sql' -o -name '*.csproj' \))" ]; then
    dotnet build "$ROOT/stubs/SqlServer/SqlServer.csproj" -v q -nologo >"$RUN/standin-build.log" 2>&1 \
      || { cat "$RUN/standin-build.log"; exit 1; }
  fi
  ELRIVO_SQL_PORT="$SQL_PORT" \
  ELRIVO_PG="Host=127.0.0.1;Port=$PG_PORT;Username=postgres;Database=$DB" \
    nohup dotnet "$dll" >"$RUN/sqlserver.log" 2>&1 </dev/null &
  echo $! >"$RUN/sqlserver.pid"
  for _ in $(seq 1 100); do
    if (exec 3<>"/dev/tcp/127.0.0.1/$SQL_PORT") 2>/dev/null; then return; fi
    kill -0 "$(cat "$RUN/sqlserver.pid")" 2>/dev/null || break
    sleep 0.2
  done
  cat "$RUN/sqlserver.log"; echo "SQL Server stand-in did not start" >&2; exit 1
}

stop_all() {
  if [ -f "$RUN/sqlserver.pid" ]; then
    kill "$(cat "$RUN/sqlserver.pid")" 2>/dev/null || true
    rm -f "$RUN/sqlserver.pid"
  fi
  if [ -f "$PGDATA/PG_VERSION" ]; then
    as_pg "$PGBIN/pg_ctl" -D "$PGDATA" -m fast -w stop >/dev/null 2>&1 || true
  fi
}

case "${1:-}" in
  start) start_pg; start_standin; echo "database ready: SQL Server stand-in on 127.0.0.1:$SQL_PORT" ;;
  stop) stop_all ;;
  status) as_pg "$PGBIN/pg_ctl" -D "$PGDATA" status || true
          [ -f "$RUN/sqlserver.pid" ] && kill -0 "$(cat "$RUN/sqlserver.pid")" 2>/dev/null && echo "stand-in running" ;;
  reset) stop_all; rm -rf "$PGDATA" ;;
  *) echo "usage: $0 start|stop|status|reset" >&2; exit 2 ;;
esac
