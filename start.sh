#!/usr/bin/env bash
# Starts the site on 127.0.0.1:8080: PostgreSQL with the schema and the sample data, the build,
# fastcgi-mono-server4 and nginx. Run as root; `bash start.sh stop` stops the site again.
set -euo pipefail
cd "$(dirname "$0")"
mkdir -p .run
running() { [ -f ".run/$1.pid" ] && kill -0 "$(cat ".run/$1.pid")" 2>/dev/null; }
if [ "${1:-}" = stop ]; then
    for name in nginx fastcgi; do running $name && kill "$(cat .run/$name.pid)"; rm -f .run/$name.pid; done
    exit 0
fi

for i in $(seq 30); do
    pg_isready -q && break
    pg_ctlcluster 15 main status >/dev/null 2>&1 || pg_ctlcluster 15 main start || true
    sleep 1
done
query() { (cd / && runuser -u postgres -- psql -v ON_ERROR_STOP=1 -qtAc "$1"); }
[ "$(query "SELECT 1 FROM pg_roles WHERE rolname = 'cssd'")" = 1 ] || query "CREATE ROLE cssd LOGIN PASSWORD 'cssd'"
[ "$(query "SELECT 1 FROM pg_database WHERE datname = 'cssd'")" = 1 ] || query "CREATE DATABASE cssd OWNER cssd"
PGPASSWORD=cssd psql -h 127.0.0.1 -U cssd -d cssd -v ON_ERROR_STOP=1 -q -f src/schema.sql -f stubs/sample-data.sql

dotnet build src/App.vbproj -nologo -v q
dotnet build stubs/Stubs.vbproj -nologo -v q

if ! running fastcgi; then
    setsid fastcgi-mono-server4 /applications=/:"$PWD/site" /socket=tcp:127.0.0.1:9000 > .run/fastcgi.log 2>&1 &
    echo $! > .run/fastcgi.pid
fi
running nginx || nginx -p "$PWD/" -c nginx.conf -e .run/nginx-error.log
for i in $(seq 60); do
    curl -sf -o /dev/null http://127.0.0.1:8080/Login.aspx && break
    sleep 1
done
echo "Sign in at http://127.0.0.1:8080/Login.aspx"
