#!/usr/bin/env bash
# Starts SiCRER on Linux under Mono (on a desktop, or under Xvfb): builds it, makes the data folder (with a
# database made from schema.sql where none exists), writes the settings into the program's .config
# and runs it. Usage: ./sicrer.sh [data folder] [USB drive folders, ;-separated]
set -e
cd "$(dirname "$0")"
datos="$(realpath -m "${1:-$HOME/SiCRER.24_25.SEPT}")/"
usb="${2:-${datos}USB/}"
dotnet build App/App.vbproj -nologo -v q
bin=App/bin/Debug/net48
mkdir -p "${datos}REPORTES" "${datos}IMPRESORA"
[ -f "${datos}bd24.25.1.mdb" ] || sqlite3 "${datos}bd24.25.1.mdb" < DALVOMEX/schema.sql
sed -i -e "s#key=\"CarpetaDatos\" value=\"[^\"]*\"#key=\"CarpetaDatos\" value=\"${datos}\"#" \
       -e "s#key=\"CarpetaImpresora\" value=\"[^\"]*\"#key=\"CarpetaImpresora\" value=\"${datos}IMPRESORA/\"#" \
       -e "s#key=\"UnidadesUSB\" value=\"[^\"]*\"#key=\"UnidadesUSB\" value=\"${usb}\"#" "$bin/App.exe.config"
MONO_IOMAP=all exec mono "$bin/App.exe"
