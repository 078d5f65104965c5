#!/usr/bin/env bash
# Builds and starts the program with its database, under Xvfb where there is no display.
# An argument (MDI or MdiClientes) is handed on to the program: it opens that older main window.
set -eu
cd "$(dirname "$0")/.."
dotnet build Elrivo.sln -nologo -v q
scripts/db.sh start
cd Clientes/src/bin/Debug
export MONO_IOMAP=all LANG=es_PY.UTF-8
if [ -n "${DISPLAY:-}" ]; then exec mono Clientes.exe "$@"; else exec xvfb-run -a -s "-screen 0 1280x1024x24" mono Clientes.exe "$@"; fi
