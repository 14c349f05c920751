#!/usr/bin/env bash
# Installs what is missing, builds, and starts the program on 127.0.0.1: PostgreSQL (a cluster of
# this checkout's own in .run/, port 54329, loaded with db/schema.sql), fastcgi-mono-server4
# (port 9000) serving site/, and nginx (port 8080) in front of it.
set -euo pipefail
cd "$(dirname "$0")/.."
root=$(pwd)
bash scripts/install.sh
dotnet build src/App.vbproj -nologo -v q
mkdir -p .run
pgbin=$(ls -d /usr/lib/postgresql/*/bin | sort -V | tail -n 1)
if [ ! -f .run/pgdata/PG_VERSION ]; then
  mkdir -p .run/pgdata && chown postgres .run/pgdata
  su postgres -c "$pgbin/initdb -D '$root/.run/pgdata' -A trust -U postgres" >/dev/null
fi
chown postgres .run
su postgres -c "$pgbin/pg_ctl -D '$root/.run/pgdata' -l '$root/.run/postgres.log' -w -o \"-c listen_addresses=127.0.0.1 -p 54329 -k '$root/.run'\" start" >/dev/null
if ! psql -h 127.0.0.1 -p 54329 -U postgres -Atc "SELECT 1 FROM pg_database WHERE datname = 'theatre'" | grep -q 1; then
  psql -h 127.0.0.1 -p 54329 -U postgres -qc "CREATE DATABASE theatre"
  psql -h 127.0.0.1 -p 54329 -U postgres -d theatre -q -v ON_ERROR_STOP=1 -f db/schema.sql
fi
MONO_IOMAP=all nohup fastcgi-mono-server4 /applications=/:"$root/site" /socket=tcp:127.0.0.1:9000 \
  /logfile="$root/.run/fastcgi.log" > "$root/.run/fastcgi.out" 2>&1 &
echo $! > .run/fastcgi.pid
sed "s#@ROOT@#$root#g" scripts/nginx.conf > .run/nginx.conf
nginx -c "$root/.run/nginx.conf"
for i in $(seq 1 60); do
  code=$(curl -s -o /dev/null -w '%{http_code}' http://127.0.0.1:8080/SignIn.ashx || true)
  [ "$code" = 200 ] && break
  sleep 1
done
echo "Surgery Request: http://127.0.0.1:8080/Theatre/TheatreSurgeryRequest.aspx"
