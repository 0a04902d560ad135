#!/usr/bin/env bash
# Compila el programa, los sustitutos y las pruebas, y corre las pruebas bajo Mono y Xvfb.
set -euo pipefail
cd "$(dirname "$0")"
dotnet build stubs/SqlServer/SqlServer.vbproj -nologo -v q
dotnet build tests/AlviRel.Tests/AlviRel.Tests.vbproj -nologo -v q
consola=$(ls -d "${NUGET_PACKAGES:-$HOME/.nuget/packages}"/nunit.consolerunner/3.16.3/tools/nunit3-console.exe)
rm -f TestResult.xml
export MONO_IOMAP=all LANG=es_MX.UTF-8
set +e
xvfb-run -a mono "$consola" tests/AlviRel.Tests/bin/Debug/net48/AlviRel.Tests.dll --noresult --inprocess "$@" | tee /tmp/pruebas.log
rc=${PIPESTATUS[0]}
set -e
resumen=$(grep -m1 -E "^\s*Test Count:" /tmp/pruebas.log || true)
pasaron=$(sed -E 's/.*Passed: ([0-9]+).*/\1/' <<<"$resumen")
fallaron=$(sed -E 's/.*Failed: ([0-9]+).*/\1/' <<<"$resumen")
echo "${pasaron:-0} passed, ${fallaron:-0} failed"
exit $rc
