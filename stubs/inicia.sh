#!/usr/bin/env bash
# Starts what the program needs on this machine: PostgreSQL with the database forcem2001 (loaded
# from db/ when it is missing) and the stand-ins of stubs/. Run as root; safe to run again.
set -euo pipefail
cd "$(dirname "$0")/.."
version=$(ls /usr/lib/postgresql | sort -V | tail -1)
pg_lsclusters -h | grep -q . || pg_createcluster "$version" main >/dev/null
pg_ctlcluster "$version" main start 2>/dev/null || true
su postgres -c "psql -qc \"ALTER USER postgres PASSWORD 'postgres'\""
su postgres -c "psql -lqt" | cut -d'|' -f1 | grep -qw forcem2001 || bash db/carga.sh

espera() { for _ in $(seq 100); do (echo >"/dev/tcp/127.0.0.1/$1") 2>/dev/null && return 0; sleep 0.2; done; return 1; }

dotnet build -v q -nologo stubs/SqlServer/SqlServerStandIn.vbproj >/dev/null
pkill -f SqlServerStandIn.dll || true
nohup dotnet stubs/SqlServer/bin/Debug/net10.0/SqlServerStandIn.dll >/tmp/SqlServerStandIn.log 2>&1 &
espera 1433

bash stubs/ftp/inicia.sh
espera 2121

dotnet build -v q -nologo stubs/Distribucion/Distribucion.vbproj >/dev/null
pkill -f Distribucion.dll || true
nohup dotnet stubs/Distribucion/bin/Debug/net10.0/Distribucion.dll >/tmp/Distribucion.log 2>&1 &
espera 8099
