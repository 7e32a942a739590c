#!/usr/bin/env bash
# Stand-in for Microsoft SQL Server: runs COMMAND [ARGS...] with the stand-in listening.
# Makes a PostgreSQL 15 cluster of its own in a temporary folder (as the postgres user when run
# as root), starts it on a free port on 127.0.0.1, builds and starts the stand-in (its port comes
# from stubs/SqlServer/settings.json: 14330), waits until it listens, runs COMMAND, then stops
# both, removes the cluster and exits with COMMAND's exit code. When anything fails the
# stand-in's log is printed; the last run's log is kept in ${TMPDIR:-/tmp}/ixbetix-sqlserver.log.
#   bash stubs/SqlServer/run-with-server.sh xvfb-run -a dotnet test tests
set -u

if [ $# -eq 0 ]; then
    echo "usage: $0 COMMAND [ARGS...]" >&2
    exit 2
fi

HERE="$(cd "$(dirname "${BASH_SOURCE[0]}")" && pwd)"
PGBIN=/usr/lib/postgresql/15/bin
KEPT_LOG="${TMPDIR:-/tmp}/ixbetix-sqlserver.log"
WORK="$(mktemp -d "${TMPDIR:-/tmp}/ixbetix-pg.XXXXXX")"
DATA="$WORK/data"
SETUP_LOG="$WORK/setup.log"
LOG="$WORK/standin.log"
STANDIN_PID=""
PG_STARTED=""

# As root, PostgreSQL runs as the postgres user, which must own its folder.
as_pg() {
    if [ "$(id -u)" = 0 ]; then
        runuser -u postgres -- "$@"
    else
        "$@"
    fi
}

show_log() {
    echo "---- stand-in log (kept in $KEPT_LOG) ----" >&2
    tail -n 200 "$LOG" >&2 2>/dev/null
    echo "---- end of stand-in log ----" >&2
}

cleanup() {
    if [ -n "$STANDIN_PID" ]; then
        kill "$STANDIN_PID" 2>/dev/null
        wait "$STANDIN_PID" 2>/dev/null
    fi
    if [ -n "$PG_STARTED" ]; then
        as_pg "$PGBIN/pg_ctl" -D "$DATA" -m fast -w stop >/dev/null 2>&1
    fi
    cp "$LOG" "$KEPT_LOG" 2>/dev/null
    rm -rf "$WORK"
}
trap cleanup EXIT
trap 'exit 130' INT TERM

fail() {
    echo "run-with-server: $*" >&2
    tail -n 50 "$SETUP_LOG" >&2 2>/dev/null
    show_log
    exit 1
}

if [ "$(id -u)" = 0 ]; then
    id postgres >/dev/null 2>&1 || useradd --system --home-dir /var/lib/postgresql --shell /bin/bash postgres \
        || fail "cannot create the postgres user"
    chown postgres "$WORK"
fi
chmod 755 "$WORK"
: > "$LOG"

as_pg "$PGBIN/initdb" -D "$DATA" -U postgres -A trust -E UTF8 --locale=C.UTF-8 >>"$SETUP_LOG" 2>&1 \
    || fail "initdb failed"

# A free port: nothing answers on it, and PostgreSQL manages to bind it.
for attempt in $(seq 1 20); do
    PGPORT=$(( 20000 + RANDOM % 30000 ))
    (exec 3<>"/dev/tcp/127.0.0.1/$PGPORT") 2>/dev/null && continue
    if as_pg "$PGBIN/pg_ctl" -D "$DATA" -w -t 60 -l "$DATA/postgres.log" \
        -o "-p $PGPORT -k $WORK -c listen_addresses=127.0.0.1 -c max_connections=300 -c fsync=off" start >>"$SETUP_LOG" 2>&1; then
        PG_STARTED=1
        break
    fi
done
[ -n "$PG_STARTED" ] || { cat "$DATA/postgres.log" >>"$SETUP_LOG" 2>/dev/null; fail "PostgreSQL did not start"; }
"$PGBIN/createdb" -h 127.0.0.1 -p "$PGPORT" -U postgres ixbetix >>"$SETUP_LOG" 2>&1 || fail "createdb failed"

dotnet build -c Release -nologo -v q "$HERE/SqlServer.vbproj" >>"$SETUP_LOG" 2>&1 || fail "the stand-in does not build"

IXB_PG_CONNECTION="Host=127.0.0.1;Port=$PGPORT;Username=postgres;Database=ixbetix;Include Error Detail=true" \
    dotnet "$HERE/bin/Release/net10.0/SqlServerStandIn.dll" --schema-folder "$HERE/../../src/Database" >>"$LOG" 2>&1 &
STANDIN_PID=$!

for i in $(seq 1 600); do
    grep -q "Listening on" "$LOG" 2>/dev/null && break
    kill -0 "$STANDIN_PID" 2>/dev/null || { STANDIN_PID=""; fail "the stand-in stopped before listening"; }
    sleep 0.1
done
grep -q "Listening on" "$LOG" || fail "the stand-in did not start listening within 60 seconds"

"$@"
code=$?
if [ "$code" -ne 0 ]; then
    echo "run-with-server: '$*' exited with $code" >&2
    show_log
fi
exit "$code"
