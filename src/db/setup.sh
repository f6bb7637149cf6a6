#!/bin/bash
# Starts (if not already answering) a throw-away PostgreSQL cluster in /tmp/sytavan-pg on 127.0.0.1:55432
# and (re)creates database sytavan from schema.sql and demo.sql. Run as root.
# App connection string: Host=127.0.0.1;Port=55432;Username=postgres;Database=sytavan
set -e
D=/tmp/sytavan-pg; P=55432; B=/usr/lib/postgresql/15/bin
HERE=$(cd "$(dirname "$0")" && pwd)
PSQL() { runuser -u postgres -- $B/psql -h 127.0.0.1 -p $P -U postgres -v ON_ERROR_STOP=1 -q "$@"; }
if ! runuser -u postgres -- $B/pg_isready -h 127.0.0.1 -p $P -q; then
  mkdir -p $D; chown postgres: $D
  [ -f $D/data/PG_VERSION ] || runuser -u postgres -- $B/initdb -D $D/data -U postgres -A trust --no-sync -E UTF8 --locale=C >/dev/null
  runuser -u postgres -- $B/pg_ctl -D $D/data -l $D/log -w -o "-c listen_addresses=127.0.0.1 -k $D -p $P -c fsync=off" start >/dev/null
fi
PSQL -d postgres -c "SET client_min_messages=warning" -c "DROP DATABASE IF EXISTS sytavan WITH (FORCE)" -c "CREATE DATABASE sytavan"
PSQL -d sytavan -f - < "$HERE/schema.sql"
PSQL -d sytavan -f - < "$HERE/demo.sql"
echo "sytavan ready on 127.0.0.1:$P"
