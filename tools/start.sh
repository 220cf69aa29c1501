#!/usr/bin/env bash
# Starts the database and the printer, then the program on the current display ($DISPLAY).
set -euo pipefail
cd "$(dirname "$0")/.."
export MONO_IOMAP=all
# The screens' Windows fonts are mapped to the IPA fonts (tools/fonts.conf).
export FONTCONFIG_FILE="$PWD/tools/fonts.conf"
[ -f src/bin/Debug/H0501MH.exe ] || dotnet build src/H0501MH.vbproj -nologo -v q
bash db/start.sh
bash tools/printer.sh
exec mono src/bin/Debug/H0501MH.exe "$@"
