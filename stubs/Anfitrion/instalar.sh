#!/usr/bin/env bash
# Puts the calculator stand-in (calc.exe, here) where Mono looks for C:\Windows\System32\calc.exe:
# /Windows/System32/calc.exe (needs root). The browser stand-in (xdg-open, here) is found on PATH:
# start.sh and .ci/run put this folder first on PATH.
set -euo pipefail
install -D -m 755 "$(dirname "$0")/calc.exe" /Windows/System32/calc.exe
