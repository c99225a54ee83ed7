#!/usr/bin/env bash
# The README's test command: builds everything, starts the database and the stand-ins, and runs the
# xunit tests under Mono and Xvfb.
set -euo pipefail
cd "$(dirname "$0")/.."
dotnet build -v q -nologo tests/SistemaProduccionPlansFormativos.Tests.vbproj
bash stubs/inicia.sh
paquetes=$(dotnet nuget locals global-packages -l | sed 's/^global-packages: //')
export MONO_IOMAP=all MONO_MANAGED_WATCHER=1
set +e
xvfb-run -a mono "$paquetes/xunit.runner.console/2.9.3/tools/net48/xunit.console.exe" \
  tests/bin/Debug/net48/SistemaProduccionPlansFormativos.Tests.dll -parallel none -noshadow | tee /tmp/probas.log
resultado=${PIPESTATUS[0]}
set -e
grep -oE 'Total: [0-9]+, Errors: [0-9]+, Failed: [0-9]+' /tmp/probas.log | tail -1 |
  awk -F'[:,] *' '{print $2-$4-$6 " passed, " $4+$6 " failed"}'
exit "$resultado"
