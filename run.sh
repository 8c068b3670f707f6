#!/usr/bin/env bash
# Lab Result Home: ./run.sh start | stop | test
#   start: builds, starts PostgreSQL in .data/pg with the schema, serves the site with nginx and mono-fastcgi-server4
#   test:  builds the site and the tests, starts everything as above, runs the tests, stops what it started
# Settings: SITE_PORT (default 8080) is the site's port on 127.0.0.1; PostgreSQL's port is the one in src/Web.config.
set -euo pipefail
ROOT=$(cd "$(dirname "$0")" && pwd)
SRC="$ROOT/src"
DATA="$ROOT/.data"
SITE_PORT=${SITE_PORT:-8080}
FCGI_PORT=${FCGI_PORT:-9000}
PG_PORT=$(grep -oP 'Port=\K[0-9]+' "$SRC/Web.config")
PG_BIN=$(ls -d /usr/lib/postgresql/*/bin | sort -V | tail -n 1)
export MONO_IOMAP=all

build() {
    dotnet build "$SRC/App.vbproj" -nologo -v q
}

start_db() {
    mkdir -p "$DATA"
    chmod 755 "$DATA"
    if [ ! -f "$DATA/pg/PG_VERSION" ]; then
        install -d -o postgres -g postgres "$DATA/pg"
        runuser -u postgres -- "$PG_BIN/initdb" -D "$DATA/pg" -A trust -U postgres >/dev/null
    fi
    runuser -u postgres -- "$PG_BIN/pg_ctl" -D "$DATA/pg" status >/dev/null ||
        runuser -u postgres -- "$PG_BIN/pg_ctl" -D "$DATA/pg" -l "$DATA/pg/server.log" -w \
            -o "-p $PG_PORT -k $DATA/pg -c listen_addresses=127.0.0.1" start >/dev/null
    if [ -z "$(psql -h 127.0.0.1 -p "$PG_PORT" -U postgres -tAc "SELECT 1 FROM pg_database WHERE datname = 'cas'")" ]; then
        psql -h 127.0.0.1 -p "$PG_PORT" -U postgres -qc "CREATE ROLE cas LOGIN PASSWORD 'cas'" -c "CREATE DATABASE cas OWNER cas"
        psql -h 127.0.0.1 -p "$PG_PORT" -U cas -d cas -q -v ON_ERROR_STOP=1 -f "$SRC/Database/schema.sql"
    fi
}

start_site() {
    mkdir -p "$DATA/nginx"
    sed -e "s|@DATA@|$DATA|g" -e "s|@SRC@|$SRC|g" -e "s|@SITE_PORT@|$SITE_PORT|g" -e "s|@FCGI_PORT@|$FCGI_PORT|g" \
        "$ROOT/nginx.conf.in" > "$DATA/nginx/nginx.conf"
    nohup fastcgi-mono-server4 /applications=/:"$SRC" /socket=tcp:127.0.0.1:"$FCGI_PORT" \
        > "$DATA/fastcgi.log" 2>&1 &
    echo $! > "$DATA/fastcgi.pid"
    nginx -c "$DATA/nginx/nginx.conf" -p "$DATA/nginx"
    for _ in $(seq 1 120); do
        curl -sf -o /dev/null "http://127.0.0.1:$SITE_PORT/Login.aspx" && return 0
        sleep 1
    done
    echo "the site did not answer; see $DATA/fastcgi.log" >&2
    return 1
}

stop() {
    [ -f "$DATA/nginx/nginx.pid" ] && nginx -c "$DATA/nginx/nginx.conf" -p "$DATA/nginx" -s stop 2>/dev/null || true
    [ -f "$DATA/fastcgi.pid" ] && kill "$(cat "$DATA/fastcgi.pid")" 2>/dev/null || true
    rm -f "$DATA/fastcgi.pid"
    [ -f "$DATA/pg/postmaster.pid" ] && runuser -u postgres -- "$PG_BIN/pg_ctl" -D "$DATA/pg" -m fast stop >/dev/null || true
}

case "${1:-start}" in
    start)
        stop
        build
        start_db
        start_site
        echo "Sign in at http://127.0.0.1:$SITE_PORT/Login.aspx"
        ;;
    stop)
        stop
        ;;
    test)
        stop
        build
        dotnet build "$ROOT/tests/Tests.vbproj" -nologo -v q
        trap stop EXIT
        start_db
        start_site
        SITE_URL="http://127.0.0.1:$SITE_PORT" PG_PORT="$PG_PORT" \
            mono "$(ls -d ~/.nuget/packages/xunit.runner.console/2.9.3/tools/net48)/xunit.console.exe" "$ROOT/tests/bin/Tests.dll" -noshadow
        ;;
    *)
        echo "usage: $0 start|stop|test" >&2
        exit 2
        ;;
esac
