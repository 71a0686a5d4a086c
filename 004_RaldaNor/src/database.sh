#!/bin/bash
# Starts the PostgreSQL server on 127.0.0.1 and creates RaldaNor's database CYVOLORData afresh
# from schema.sql, with the password the .config names.
set -e
cd "$(dirname "$0")"
version=$(pg_lsclusters -h | awk 'NR==1 {print $1}')
pg_ctlcluster "$version" main start 2>/dev/null || true
su postgres -c "psql -q -c \"ALTER USER postgres PASSWORD 'postgres'\""
su postgres -c "dropdb --if-exists CYVOLORData && createdb CYVOLORData"
su postgres -c "psql -q -d CYVOLORData -f -" < schema.sql
