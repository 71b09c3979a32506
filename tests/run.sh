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
    for intento in 1 2; do
        # Una prueba que no acaba en 150 s (un diálogo que nadie contesta) o que tumba el proceso de pruebas (Mono
        # aborta a veces en libgdiplus, GdipDeleteStringFormat) se nombra y la clase corre otra vez.
        salida=$(timeout 300 dotnet test tests/GarnoLix.Tests --no-build -nologo --blame-hang-timeout 150s --blame-hang-dump-type none \
            --results-directory /tmp/garnolix-pruebas --filter "FullyQualifiedName~GarnoLix.Tests.$clase." 2>&1)
        rc=$?
        grep -q 'inactivity time\|Test host process crashed' <<<"$salida" || [ "$rc" -eq 124 ] || break
        echo "   (no acabó: $(grep -A1 'test running when' <<<"$salida" | tail -1))"
    done
    grep -E '^\s*(Failed|Passed!|Failed!)|Error Message|Assert|Expected|Actual' <<<"$salida"
    [ "$rc" -eq 0 ] || { fallos=$((fallos + 1)); echo "   (salida $rc)"; }
done
echo "clases con fallos: $fallos"
[ "$fallos" -eq 0 ]
