#!/bin/bash
# Starts the machine's PostgreSQL 15 and loads the ORCA stand-in database (orca.sql) as the
# database orca of the user orca (password orca), on 127.0.0.1:5432.
set -e
cd "$(dirname "$0")"
pg_ctlcluster 15 main start 2>/dev/null || pg_ctlcluster 15 main status >/dev/null
su postgres -c "psql -qtc \"SELECT 1 FROM pg_roles WHERE rolname='orca'\"" | grep -q 1 ||
  su postgres -c "psql -qc \"CREATE ROLE orca LOGIN PASSWORD 'orca'\""
su postgres -c "psql -qtc \"SELECT 1 FROM pg_database WHERE datname='orca'\"" | grep -q 1 ||
  su postgres -c "createdb -O orca -E UTF8 -T template0 orca"
PGPASSWORD=orca psql -q -h 127.0.0.1 -U orca orca -f orca.sql
