#!/usr/bin/env bash
# Builds the site, starts PostgreSQL (creating the database where missing), fastcgi-mono-server4 and
# nginx, and prints the address. Settings: PORTA (8080), PORTA_FASTCGI (9000).
set -e
cd "$(dirname "$0")"
PORTA=${PORTA:-8080}
PORTA_FASTCGI=${PORTA_FASTCGI:-9000}
dotnet build src/App.vbproj -nologo -v q

pg_ctlcluster 15 main start 2>/dev/null || pg_ctlcluster 15 main status >/dev/null
comoPostgres() { runuser -u postgres -- psql -tAc "$1"; }
[ "$(comoPostgres "SELECT 1 FROM pg_roles WHERE rolname = 'loja'")" = 1 ] || comoPostgres "CREATE ROLE loja LOGIN PASSWORD 'loja'"
[ "$(comoPostgres "SELECT 1 FROM pg_database WHERE datname = 'loja'")" = 1 ] || comoPostgres "CREATE DATABASE loja OWNER loja"
PGPASSWORD=loja PGOPTIONS=--client-min-messages=warning psql -h 127.0.0.1 -U loja -d loja -q -v ON_ERROR_STOP=1 -f db/schema.sql

pkill -f fastcgi-mono-server4 || true
sed -e "s|@PORTA@|$PORTA|; s|@PORTA_FASTCGI@|$PORTA_FASTCGI|; s|@RAIZ@|$PWD/src|" deploy/nginx.conf >/tmp/loja-nginx.conf
nginx -c /tmp/loja-nginx.conf -s stop 2>/dev/null || true
sleep 1
setsid fastcgi-mono-server4 /applications=/:"$PWD/src" /socket=tcp:127.0.0.1:"$PORTA_FASTCGI" >/tmp/loja-fastcgi.log 2>&1 &
nginx -c /tmp/loja-nginx.conf
# The first request compiles the pages; wait for it.
for i in $(seq 60); do
    curl -fs -o /dev/null "http://127.0.0.1:$PORTA/" && break
    sleep 2
done
echo "http://127.0.0.1:$PORTA/"
