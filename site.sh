#!/usr/bin/env bash
# bash site.sh start  installs what the page needs, builds it, starts PostgreSQL (creating the
#                     database and its schema when missing) and the host, and prints the address.
# bash site.sh test   the same on a database and site of the tests' own, then runs the tests.
# bash site.sh stop   stops the hosts that it started.
# PORT (default 8080, tests 8090) is the web port; FCGI_PORT (default PORT + 1) the host's.
set -euo pipefail
cd "$(dirname "$0")"
ROOT=$PWD
PACKAGES="curl mono-runtime libmono-system-web4.0-cil libmono-system-web-extensions4.0-cil libmono-system-data4.0-cil mono-fastcgi-server4 nginx-light postgresql"

install_and_build() {
    if ! dpkg -s $PACKAGES >/dev/null 2>&1; then
        apt-get update
        DEBIAN_FRONTEND=noninteractive apt-get install -y $PACKAGES
    fi
    npm ci
    dotnet build src/App.vbproj
    dotnet build stubs/SignIn/SignIn.vbproj
}

start_postgres() {
    pg_ctlcluster 15 main status >/dev/null || pg_ctlcluster 15 main start
}

# Creates the role, the database $1 and its tables when missing.
database() {
    su postgres -c "psql -tAc \"SELECT 1 FROM pg_roles WHERE rolname = 'pharmacystore'\"" | grep -q 1 ||
        su postgres -c "psql -c \"CREATE ROLE pharmacystore LOGIN PASSWORD 'pharmacystore'\""
    su postgres -c "psql -tAc \"SELECT 1 FROM pg_database WHERE datname = '$1'\"" | grep -q 1 ||
        su postgres -c "createdb -O pharmacystore $1"
    PGPASSWORD=pharmacystore PGOPTIONS=--client-min-messages=warning psql -q -h 127.0.0.1 -U pharmacystore -d "$1" -f db/schema.sql
}

# Serves the site folder $1 on $PORT.
serve() {
    local run=$ROOT/.run/$PORT
    stop_port "$PORT"
    mkdir -p "$run"
    nohup fastcgi-mono-server4 --applications=/:"$1" --socket=tcp:127.0.0.1:"$FCGI_PORT" > "$run/mono.log" 2>&1 &
    echo $! > "$run/mono.pid"
    sed -e "s|@RUN@|$run|g" -e "s|@PORT@|$PORT|g" -e "s|@FCGI_PORT@|$FCGI_PORT|g" -e "s|@SITE@|$1|g" host/nginx.conf > "$run/nginx.conf"
    nginx -c "$run/nginx.conf"
    URL=http://127.0.0.1:$PORT/PharmacyStore/SuppliersDateandInfo.aspx
    for _ in $(seq 60); do
        curl -sf -o /dev/null "$URL" && return 0
        sleep 1
    done
    echo "the host did not answer; see $run" >&2
    return 1
}

stop_port() {
    local run=$ROOT/.run/$1
    [ -f "$run/nginx.pid" ] && kill "$(cat "$run/nginx.pid")" 2>/dev/null || true
    [ -f "$run/mono.pid" ] && kill "$(cat "$run/mono.pid")" 2>/dev/null || true
    rm -f "$run"/*.pid
}

case "${1:-}" in
start)
    PORT=${PORT:-8080}; FCGI_PORT=${FCGI_PORT:-$((PORT + 1))}
    install_and_build
    start_postgres
    database pharmacystore
    serve "$ROOT/src"
    echo "The page: $URL"
    ;;
test)
    PORT=${PORT:-8090}; FCGI_PORT=${FCGI_PORT:-$((PORT + 1))}
    install_and_build
    dotnet build tests/Tests.vbproj
    start_postgres
    su postgres -c "dropdb --if-exists pharmacystore_test"
    database pharmacystore_test
    PGPASSWORD=pharmacystore psql -q -h 127.0.0.1 -U pharmacystore -d pharmacystore_test -f tests/data.sql
    site=$ROOT/.run/$PORT-site
    rm -rf "$site"; mkdir -p "$site"
    cp -r src/bin src/Img src/jqueryui "$site"
    sed 's/Database=pharmacystore;/Database=pharmacystore_test;/' src/web.config > "$site/web.config"
    trap 'stop_port $PORT' EXIT
    serve "$site"
    packages=$(dotnet nuget locals global-packages --list | sed 's/^global-packages: //')
    TEST_URL=$URL TEST_SITE=$site mono "$packages/xunit.runner.console/2.9.3/tools/net472/xunit.console.exe" tests/bin/Tests.dll
    ;;
stop)
    for run in .run/*/; do stop_port "$(basename "$run")"; done
    ;;
*)
    sed -n '2,6p' "$0"; exit 2
    ;;
esac
