#!/bin/bash
# Starts the local PostgreSQL server (Debian's), creates the role ap011 and the two databases
# of AP011 and loads their schema. Can be run again.
# Usage: db/setup.sh [BK35_DB IDMENU_DB]   (default: bk35 idmenu; the tests give their own)
set -e
cd "$(dirname "$0")"
BK35_DB=${1:-bk35}
IDMENU_DB=${2:-idmenu}
if ! command -v pg_lsclusters >/dev/null; then
  apt-get update -qq && apt-get install -y -qq postgresql >/dev/null
fi
read -r VER NAME <<<"$(pg_lsclusters -h | head -1 | awk '{print $1, $2}')"
if [ -z "$VER" ]; then
  VER=$(ls /usr/lib/postgresql | sort -n | tail -1); NAME=main
  pg_createcluster "$VER" "$NAME" >/dev/null
fi
pg_ctlcluster "$VER" "$NAME" status >/dev/null 2>&1 || pg_ctlcluster "$VER" "$NAME" start
psql_su() { su postgres -c "psql -v ON_ERROR_STOP=1 -qtA $*"; }
[ "$(psql_su "-c \"SELECT 1 FROM pg_roles WHERE rolname='ap011'\"")" = 1 ] ||
  psql_su "-c \"CREATE ROLE ap011 LOGIN PASSWORD 'ap011'\""
for DB in "$BK35_DB" "$IDMENU_DB"; do
  [ "$(psql_su "-c \"SELECT 1 FROM pg_database WHERE datname='$DB'\"")" = 1 ] ||
    psql_su "-c \"CREATE DATABASE $DB OWNER ap011\""
done
PGOPTIONS="-c client_min_messages=warning" PGPASSWORD=ap011 psql -h localhost -U ap011 -d "$BK35_DB" -v ON_ERROR_STOP=1 -q -f bk35.sql
PGOPTIONS="-c client_min_messages=warning" PGPASSWORD=ap011 psql -h localhost -U ap011 -d "$IDMENU_DB" -v ON_ERROR_STOP=1 -q -f idmenu.sql
