#!/usr/bin/env bash
# Builds the site, starts PostgreSQL, makes the role, database and tables where missing,
# and serves the site on http://127.0.0.1:8080/ (fastcgi-mono-server4 behind nginx) in the background.
set -e
cd "$(dirname "$0")"
dotnet build src/App.vbproj

pg_ctlcluster 15 main status >/dev/null || pg_ctlcluster 15 main start
cd /tmp
su postgres -c "psql -tAc \"SELECT 1 FROM pg_roles WHERE rolname='webshop'\"" | grep -q 1 ||
    su postgres -c "psql -c \"CREATE ROLE webshop LOGIN PASSWORD 'webshop'\""
su postgres -c "psql -tAc \"SELECT 1 FROM pg_database WHERE datname='webshop'\"" | grep -q 1 ||
    su postgres -c "createdb -O webshop webshop"
cd - >/dev/null
PGPASSWORD=webshop PGOPTIONS="-c client_min_messages=warning" psql -q -v ON_ERROR_STOP=1 -h 127.0.0.1 -U webshop -d webshop -f src/WebShop/App_Data/webshop.sql

pkill -f fastcgi-mono-server4 || true
nginx -p "$PWD/" -c "$PWD/nginx.conf" -s stop 2>/dev/null || true
sleep 1
setsid fastcgi-mono-server4 /applications=/:"$PWD/src/WebShop" /socket=tcp:127.0.0.1:9000 \
    </dev/null >/tmp/webshop-mono.log 2>&1 &
nginx -p "$PWD/" -c "$PWD/nginx.conf"

# The first request compiles the pages
for i in $(seq 60); do
    curl -sf -o /dev/null http://127.0.0.1:8080/ && { echo "Webshop: http://127.0.0.1:8080/"; exit 0; }
    sleep 2
done
echo "the site did not answer; see /tmp/webshop-mono.log" >&2
exit 1
