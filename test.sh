#!/usr/bin/env bash
# Builds and starts the site with start.sh, runs the tests against it, then stops what it started.
set -uo pipefail
cd "$(dirname "$0")"
pg_isready -q && had_db=1 || had_db=0
[ -f .run/nginx.pid ] && kill -0 "$(cat .run/nginx.pid)" 2>/dev/null && had_site=1 || had_site=0
bash start.sh && dotnet test tests/Tests.vbproj
status=$?
[ $had_site = 1 ] || bash start.sh stop
[ $had_db = 1 ] || pg_ctlcluster 15 main stop
exit $status
