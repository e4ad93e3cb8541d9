#!/usr/bin/env bash
# Starts PostgreSQL and creates the database "audap" anew from the SQL Server stand-in's
# compatibility script and the schema, procedures and seed rows in 005_ZalsaNex/src/App_Data.
# ZALSANEX_DB names another database (the site's Web.config must name it too).
set -euo pipefail
cd "$(dirname "$0")/.."
DB=${ZALSANEX_DB:-audap}
ver=$(ls /usr/lib/postgresql | sort -n | tail -1)
pg_lsclusters -h | grep -q "^$ver main" || pg_createcluster "$ver" main
pg_ctlcluster "$ver" main start 2>/dev/null || true
for i in $(seq 30); do pg_isready -q && break; sleep 1; done
sql() { su postgres -c "psql -X -q -v ON_ERROR_STOP=1 $*"; }
sql "-c \"drop database if exists $DB\""
sql "-c \"do \\\$\\\$ begin if not exists (select from pg_roles where rolname='audap') then create role audap login superuser password 'audap'; end if; end \\\$\\\$\""
sql "-c \"create database $DB owner audap\""
for f in stubs/SqlServer/compat.sql 005_ZalsaNex/src/App_Data/schema.sql 005_ZalsaNex/src/App_Data/procedures.sql 005_ZalsaNex/src/App_Data/seed.sql; do
  [ -f "$f" ] && PGPASSWORD=audap psql -X -q -v ON_ERROR_STOP=1 -h 127.0.0.1 -U audap -d "$DB" -f "$f" >/dev/null
done
echo "database $DB ready on 127.0.0.1:5432"
