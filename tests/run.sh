#!/usr/bin/env bash
# Builds the program, the stand-ins, the host example and the tests, then runs the tests under Mono and Xvfb.
# The last line says "N passed, N failed"; the exit code is non-zero when a test fails.
set -eu
cd "$(dirname "$0")/.."
dotnet build tests/Tests.vbproj -nologo -v q -clp:ErrorsOnly
dotnet build examples/AnfitrionAyuda/AnfitrionAyuda.vbproj -nologo -v q -clp:ErrorsOnly
paquetes=$(dotnet nuget locals global-packages --list | sed 's/^global-packages: //')
salida=tests/bin/Debug/net48/resultado.txt
export MONO_IOMAP=all
set +e
xvfb-run -a mono "$paquetes/nunit.consolerunner/3.16.3/tools/nunit3-console.exe" tests/bin/Debug/net48/Tests.dll --noresult --noheader > "$salida" 2>&1
codigo=$?
set -e
cat "$salida"
resumen=$(grep -m1 "Test Count:" "$salida" || true)
[ -n "$resumen" ] || { echo "0 passed, 1 failed"; exit 1; }
echo "$resumen" | sed -E 's/.*Passed: ([0-9]+), Failed: ([0-9]+).*/\1 passed, \2 failed/'
exit $codigo
