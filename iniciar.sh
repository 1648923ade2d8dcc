#!/bin/bash
# Starts one of the programs as a user runs it: MariaDB, the schema (first time) and the SQL Server
# stand-in, then the program under Mono.   bash iniciar.sh renrorix   |   bash iniciar.sh garrira
set -e
cd "$(dirname "${BASH_SOURCE[0]}")"
case "$1" in
    renrorix) programa=001_RenroRix/src/bin/Debug/net48/RenroRix.exe ;;
    garrira)  programa=002_GarriRa/src/bin/Debug/net48/GarriRa.exe ;;
    *) echo "uso: bash iniciar.sh renrorix|garrira" >&2; exit 2 ;;
esac
dotnet build 002_GarriRa/src/GarriRa.vbproj -nologo -v q
source stubs/instalacion.sh
bash stubs/servicios.sh
cd "$(dirname "$programa")" && exec mono "$(basename "$programa")"
