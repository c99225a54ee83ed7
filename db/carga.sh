#!/usr/bin/env bash
# Creates the database forcem2001 anew and loads every db/*.sql file in name order.
set -euo pipefail
cd "$(dirname "$0")"
base=${1:-forcem2001}
su postgres -c "psql -q -v ON_ERROR_STOP=1 -d postgres -c 'DROP DATABASE IF EXISTS $base WITH (FORCE)' -c 'CREATE DATABASE $base'"
cat ./*.sql | su postgres -c "psql -q -v ON_ERROR_STOP=1 -d $base" >/dev/null
