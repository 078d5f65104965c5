#!/usr/bin/env bash
# Builds and starts the example that opens a form library as its host program does
# (examples/Anfitrion), with the database, under Xvfb where there is no display:
#   scripts/ejemplo.sh ProductosRecargoEquiv | Empleados | Emailer | the class name of a form or user control [NAME=value ...]
set -eu
cd "$(dirname "$0")/.."
dotnet build examples/Anfitrion/Anfitrion.vbproj -nologo -v q
scripts/db.sh start
cd examples/Anfitrion/bin/Debug
export MONO_IOMAP=all LANG=es_PY.UTF-8
if [ -n "${DISPLAY:-}" ]; then exec mono Anfitrion.exe "$@"; else exec xvfb-run -a -s "-screen 0 1280x1024x24" mono Anfitrion.exe "$@"; fi
