#!/usr/bin/env bash
# Builds and starts ObdeVio: makes the database from ObdeVio.sql where there is none and the
# cups-pdf printer the default. Needs a display (DISPLAY, or run it under xvfb-run -a).
set -euo pipefail
cd "$(dirname "$0")"
bash impresora.sh
dotnet build src/ObdeVio.vbproj -nologo -v quiet
cd src/bin/Debug
[ -f ObdeVio.db ] || sqlite3 ObdeVio.db < ObdeVio.sql
LANG=es_CR.UTF-8 MONO_IOMAP=all exec mono ObdeVio.exe
