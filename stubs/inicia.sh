#!/usr/bin/env bash
# Starts what the program needs on this machine: PostgreSQL with the database forcem2001 (loaded
# from db/ when it is missing) and the stand-ins of stubs/, and puts the stand-ins the program finds in
# its own folder beside the program and the tests. Run as root; safe to run again.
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

# Found in the program's folder: the suite's other programs and Excel (CreateObject), the updaters it
# starts (Actualizacion/ for the intermediate one) and the Windows DLLs (Recursos.dll.config maps them).
for proxecto in Telrivel/Telrivel Excel/Excel Actualizador/LoaderActualizacion/LoaderActualizacion Actualizador/acActualizador17_0/acActualizador17_0; do
  dotnet build -v q -nologo "stubs/$proxecto.vbproj" >/dev/null
done
for carpeta in src/bin/Debug/net48 tests/bin/Debug/net48; do
  mkdir -p "$carpeta/Actualizacion"
  cp stubs/Telrivel/bin/Debug/net48/Telrivel.dll stubs/Excel/bin/Debug/net48/Excel.dll stubs/winapi/Recursos.dll.config \
    stubs/Actualizador/LoaderActualizacion/bin/Debug/net48/LoaderActualizacion.exe "$carpeta/"
  cp stubs/Actualizador/acActualizador17_0/bin/Debug/net48/acActualizador17_0.exe "$carpeta/Actualizacion/"
  gcc -shared -fPIC -o "$carpeta/libwinapi.so" stubs/winapi/winapi.c
done
