#!/usr/bin/env bash
# Builds and runs the tests, one test class per test-host process: the program keeps its state in
# shared modules (Variables, Database) and open windows, so each class starts from a fresh program.
# Needs the MariaDB of db/setup.sh, the stand-in servers (stubs/Servers/iniciar.sh) and a DISPLAY.
set -uo pipefail
cd "$(dirname "$0")/.."
export MONO_IOMAP=all
dotnet build tests/GarnoLix.Tests -nologo -v q || exit 1
fallos=0
for clase in $(grep -ho 'Public Class [A-Za-z0-9_]*Tests\b' tests/GarnoLix.Tests/*.vb | awk '{print $3}' | sort -u); do
    echo "== $clase"
    salida=$(timeout 300 dotnet test tests/GarnoLix.Tests --no-build -nologo --filter "FullyQualifiedName~GarnoLix.Tests.$clase." 2>&1)
    rc=$?
    grep -E '^\s*(Failed|Passed!|Failed!)|Error Message|Assert|Expected|Actual' <<<"$salida"
    [ "$rc" -eq 0 ] || { fallos=$((fallos + 1)); echo "   (salida $rc)"; }
done
echo "clases con fallos: $fallos"
[ "$fallos" -eq 0 ]
