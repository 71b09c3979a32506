#!/usr/bin/env bash
# Starts GarnoLix here: MariaDB with the schema (db/setup.sh), Xvfb :99 when there is no DISPLAY,
# builds, then runs the built GarnoLix.exe under Mono. Seeded login: admin / admin123.
set -euo pipefail
cd "$(dirname "$0")"

bash db/setup.sh
bash stubs/Impresora/instalar.sh || echo "(sin impresora PDF: hace falta root y cups-pdf)"
# Host programs' stand-ins (stubs/Anfitrion): the calculator where Mono looks, the browser (xdg-open) on PATH.
bash stubs/Anfitrion/instalar.sh || echo "(sin calculadora: hace falta root)"
export PATH="$PWD/stubs/Anfitrion:$PATH"

if [ -z "${DISPLAY:-}" ]; then
    kill -0 "$(cat /tmp/.X99-lock 2>/dev/null)" 2>/dev/null || { Xvfb :99 -screen 0 1280x1024x24 >/dev/null 2>&1 & }
    for _ in $(seq 1 20); do [ -e /tmp/.X11-unix/X99 ] && break; sleep 0.5; done
    export DISPLAY=:99
    # A window manager (Debian's openbox) so that forms opened maximised are maximised.
    command -v openbox >/dev/null && { pgrep -x openbox >/dev/null || { openbox >/dev/null 2>&1 & }; }
fi
# Windows fonts the forms name -> metric-compatible Liberation fonts (stubs/Fuentes).
export FONTCONFIG_FILE="$PWD/stubs/Fuentes/fonts.conf"

# Outside-server stand-ins (update server on 127.0.0.1:8027, ...) are started here.
bash stubs/Servers/iniciar.sh

dotnet build src/GarnoLix.vbproj -nologo -v q
EXE="${BUILDROOT:+$BUILDROOT/bin/GarnoLix/Debug/net48/GarnoLix.exe}"
export MONO_IOMAP=all
exec mono "${EXE:-src/bin/Debug/net48/GarnoLix.exe}" "$@"
