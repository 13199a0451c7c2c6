#!/usr/bin/env bash
# bash scripts/site.sh start : installs what is missing, builds src/, loads the database and serves the site.
# bash scripts/site.sh test  : the same, then runs the tests in tests/ against the served site.
set -euo pipefail
cd "$(dirname "$0")/.."
ROOT=$PWD
RUN=$ROOT/.run

install_packages() {
    local need=()
    for p in mono-fastcgi-server4 nginx-light postgresql llvm curl libjs-jquery libjs-jquery-ui libjs-jquery-ui-theme-cupertino; do
        dpkg -s "$p" >/dev/null 2>&1 || need+=("$p")
    done
    if [ ${#need[@]} -gt 0 ]; then
        apt-get update -qq
        DEBIAN_FRONTEND=noninteractive apt-get install -y -qq "${need[@]}" >/dev/null
    fi
}

load_database() {
    [ -n "$(pg_lsclusters -h)" ] || pg_createcluster "$(ls /usr/lib/postgresql | sort -n | tail -1)" main >/dev/null
    read -r version cluster _ <<<"$(pg_lsclusters -h | head -1)"
    pg_ctlcluster "$version" "$cluster" start 2>/dev/null || true
    until su postgres -c "pg_isready -q"; do sleep 1; done
    su postgres -c "psql -qtA -c \"SELECT 1 FROM pg_roles WHERE rolname = 'cas'\"" | grep -q 1 ||
        su postgres -c "psql -q -c \"CREATE ROLE cas LOGIN PASSWORD 'cas'\""
    su postgres -c "psql -qtA -c \"SELECT 1 FROM pg_database WHERE datname = 'cas'\"" | grep -q 1 ||
        su postgres -c "psql -q -c 'CREATE DATABASE cas OWNER cas'"
    PGPASSWORD=cas psql -q -h 127.0.0.1 -U cas -d cas -v ON_ERROR_STOP=1 -f db/schema.sql -f stubs/sample-data.sql 2>&1 | grep -v NOTICE || true
}

serve() {
    mkdir -p "$RUN"
    [ -f "$RUN/nginx.pid" ] && nginx -p "$RUN/" -c "$ROOT/conf/nginx.conf" -s stop 2>/dev/null || true
    [ -f "$RUN/mono.pid" ] && kill "$(cat "$RUN/mono.pid")" 2>/dev/null || true
    sleep 1
    setsid fastcgi-mono-server4 /applications=/:"$ROOT/src/" /socket=tcp:127.0.0.1:9071 >"$RUN/mono.log" 2>&1 &
    echo $! >"$RUN/mono.pid"
    nginx -p "$RUN/" -c "$ROOT/conf/nginx.conf"
    for _ in $(seq 60); do
        curl -sf -o /dev/null "http://127.0.0.1:8080/Login.aspx" && return 0
        sleep 1
    done
    echo "the site did not answer; see $RUN/mono.log" >&2
    return 1
}

install_packages
dotnet build src/App.vbproj -nologo -v q
load_database
serve
echo "Site: http://127.0.0.1:8080/NS/IncidentPendingList.aspx"
echo "Sign in: http://127.0.0.1:8080/Login.aspx?UserCode=E100"
if [ "${1:-start}" = test ]; then
    dotnet test tests/Tests.vbproj -nologo
fi
