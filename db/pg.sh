#!/usr/bin/env bash
# A throwaway PostgreSQL cluster for the example and the tests.
#   db/pg.sh start [sample]   start it (initdb on first use), create the database named in the INI
#                             file, load stubs/sqlserver.sql and db/schema.sql afresh, and with
#                             "sample" also example/sample.sql
#   db/pg.sh stop             stop it
# The INI file is $ZALRAVIO_INI, or example/zalravio.ini; its [database] section gives port, name
# and user. The cluster lives in /tmp/zalravio-pg and listens on 127.0.0.1 only.
set -euo pipefail

ROOT="$(cd "$(dirname "${BASH_SOURCE[0]}")/.." && pwd)"
INI="${ZALRAVIO_INI:-$ROOT/example/zalravio.ini}"
PGDIR=/tmp/zalravio-pg
DATA="$PGDIR/data"

# ini_value SECTION KEY: the value of KEY in [SECTION] of the INI file.
ini_value() {
    awk -v section="[$1]" -v key="$2" '
        { sub(/\r$/, "") }
        /^[ \t]*\[/ { gsub(/[ \t]/, ""); insection = (tolower($0) == tolower(section)); next }
        insection {
            i = index($0, "=")
            if (i == 0) next
            k = substr($0, 1, i - 1); gsub(/^[ \t]+|[ \t]+$/, "", k)
            if (tolower(k) == tolower(key)) { v = substr($0, i + 1); gsub(/^[ \t]+|[ \t]+$/, "", v); print v; exit }
        }' "$INI"
}

PORT="$(ini_value database port)"; PORT="${PORT:-54329}"
DBNAME="$(ini_value database name)"
DBUSER="$(ini_value database user)"; DBUSER="${DBUSER:-postgres}"
[ -n "$DBNAME" ] || { echo "pg.sh: no [database] name in $INI" >&2; exit 1; }

PGBIN="$(ls -d /usr/lib/postgresql/*/bin 2>/dev/null | sort -V | tail -n 1)"
[ -n "$PGBIN" ] || PGBIN="$(dirname "$(command -v pg_ctl)")"

# The server runs as user postgres when this runs as root (initdb refuses root).
as_pg() {
    if [ "$(id -u)" = 0 ]; then (cd "$PGDIR" && runuser -u postgres -- "$@"); else "$@"; fi
}

psql_db() {
    PGOPTIONS="-c client_min_messages=warning" "$PGBIN/psql" -h 127.0.0.1 -p "$PORT" -U "$DBUSER" -X -q -v ON_ERROR_STOP=1 "$@"
}

# A server killed without stopping leaves its pid and socket lock files behind, and the PID they
# name may belong to another process by now: pg_ctl then takes it for the server and can't stop it.
drop_stale_locks() {
    local f pid
    for f in "$DATA/postmaster.pid" "$PGDIR"/.s.PGSQL.*.lock; do
        [ -f "$f" ] || continue
        pid="$(head -n 1 "$f")"
        if ! { tr '\0' ' ' < "/proc/$pid/cmdline"; } 2>/dev/null | grep -qF -- "-D $DATA"; then
            rm -f "$f" "${f%.lock}"
        fi
    done
}

start() {
    mkdir -p "$PGDIR"
    drop_stale_locks
    [ "$(id -u)" = 0 ] && chown postgres: "$PGDIR"
    if [ ! -s "$DATA/PG_VERSION" ]; then
        as_pg "$PGBIN/initdb" -D "$DATA" -U "$DBUSER" --auth=trust --encoding=UTF8 --locale=C >/dev/null
    fi
    local opts="-p $PORT -c listen_addresses=127.0.0.1 -c unix_socket_directories=$PGDIR"
    if as_pg "$PGBIN/pg_ctl" -D "$DATA" status >/dev/null 2>&1; then
        if ! "$PGBIN/pg_isready" -q -h 127.0.0.1 -p "$PORT"; then
            as_pg "$PGBIN/pg_ctl" -D "$DATA" -l "$PGDIR/server.log" -w -o "$opts" restart >/dev/null
        fi
    else
        as_pg "$PGBIN/pg_ctl" -D "$DATA" -l "$PGDIR/server.log" -w -o "$opts" start >/dev/null
    fi

    if [ -z "$(psql_db -d postgres -tA -v db="$DBNAME" <<< "SELECT 1 FROM pg_database WHERE datname = :'db';")" ]; then
        psql_db -d postgres -v db="$DBNAME" <<< 'CREATE DATABASE :"db";'
    fi

    psql_db -d "$DBNAME" -c 'DROP SCHEMA IF EXISTS dbo CASCADE'
    psql_db -d "$DBNAME" -f "$ROOT/stubs/sqlserver.sql"
    psql_db -d "$DBNAME" -f "$ROOT/db/schema.sql"
    if [ "${1:-}" = sample ]; then
        psql_db -d "$DBNAME" -f "$ROOT/example/sample.sql"
    fi
    echo "PostgreSQL on 127.0.0.1:$PORT, database $DBNAME ready"
}

stop() {
    if [ -s "$DATA/PG_VERSION" ] && as_pg "$PGBIN/pg_ctl" -D "$DATA" status >/dev/null 2>&1; then
        as_pg "$PGBIN/pg_ctl" -D "$DATA" -m fast -w stop >/dev/null
    fi
    echo "PostgreSQL stopped"
}

case "${1:-}" in
    start) start "${2:-}" ;;
    stop) stop ;;
    *) echo "usage: db/pg.sh start [sample] | db/pg.sh stop" >&2; exit 2 ;;
esac
