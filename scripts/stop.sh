#!/usr/bin/env bash
# Stops what scripts/start.sh started.
cd "$(dirname "$0")/.."
root=$(pwd)
[ -f .run/nginx.pid ] && nginx -c "$root/.run/nginx.conf" -s stop 2>/dev/null
[ -f .run/fastcgi.pid ] && kill "$(cat .run/fastcgi.pid)" 2>/dev/null && rm -f .run/fastcgi.pid
pgbin=$(ls -d /usr/lib/postgresql/*/bin 2>/dev/null | sort -V | tail -n 1)
[ -f .run/pgdata/postmaster.pid ] && su postgres -c "$pgbin/pg_ctl -D '$root/.run/pgdata' -m fast -w stop" >/dev/null
exit 0
