#!/usr/bin/env bash
# Builds Escolar.sln, starts the services the tests need and runs both test projects under Mono.
# Prints "N passed, N failed" and exits non-zero when the build or a test fails.
set -u
cd "$(dirname "$0")/.."
export MONO_IOMAP=all
dotnet build Escolar.sln -nologo -v q || { echo "0 passed, 1 failed"; exit 1; }
[ -x scripts/servicios.sh ] && { scripts/servicios.sh || { echo "0 passed, 1 failed"; exit 1; }; }
# The tests start from the shipped directory users (root in SupervisoresEscolarVisual).
cp stubs/Directorio/usuarios.txt /tmp/escolar-directorio.txt
xunit=$(ls ~/.nuget/packages/xunit.runner.console/2.9.3/tools/net48/xunit.console.exe)
pasaron=0; fallaron=0; rc=0
for dll in tests/Escolar.Tests/bin/Debug/Escolar.Tests.dll tests/Escolar.Tests.VB/bin/Debug/Escolar.Tests.VB.dll; do
    xml=$(mktemp)
    (cd "$(dirname "$dll")" && xvfb-run -a mono "$xunit" "$(basename "$dll")" -parallel none -xml "$xml") || rc=1
    total=$(grep -o '<assembly [^>]*' "$xml" | grep -o ' total="[0-9]*"' | grep -o '[0-9]*' || echo 0)
    failed=$(grep -o '<assembly [^>]*' "$xml" | grep -o ' failed="[0-9]*"' | grep -o '[0-9]*' || echo 1)
    errors=$(grep -o '<assembly [^>]*' "$xml" | grep -o ' errors="[0-9]*"' | grep -o '[0-9]*' || echo 0)
    pasaron=$((pasaron + ${total:-0} - ${failed:-0})); fallaron=$((fallaron + ${failed:-0} + ${errors:-0}))
    rm -f "$xml"
done
echo "$pasaron passed, $fallaron failed"
[ "$fallaron" -eq 0 ] && [ "$rc" -eq 0 ]
