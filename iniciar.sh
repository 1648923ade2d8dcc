#!/bin/bash
# Starts one of the programs as a user runs it: MariaDB, the schema (first time) and the SQL Server
# stand-in, then the program under Mono.   bash iniciar.sh renrorix   |   bash iniciar.sh garrira
set -e
cd "$(dirname "${BASH_SOURCE[0]}")"
export MONO_IOMAP=all
bash stubs/servicios.sh
case "$1" in
    renrorix) dotnet build 001_RenroRix/src/RenroRix.vbproj -nologo -v q
              cd 001_RenroRix/src/bin/Debug/net48 && exec mono RenroRix.exe ;;
    garrira)  dotnet build 002_GarriRa/src/GarriRa.vbproj -nologo -v q
              cd 002_GarriRa/src/bin/Debug/net48 && exec mono GarriRa.exe ;;
    *) echo "uso: bash iniciar.sh renrorix|garrira" >&2; exit 2 ;;
esac
