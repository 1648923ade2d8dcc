#!/bin/bash
# Starts one of the programs as a user runs it: MariaDB, the schema (first time) and the SQL Server
# stand-in, then the program under Mono.   bash iniciar.sh renrorix   |   bash iniciar.sh garrira
set -e
cd "$(dirname "${BASH_SOURCE[0]}")"
export MONO_IOMAP=all
bash stubs/servicios.sh
# The quotation print exports to <drive of the current folder>\AltamarDocs\Cotizaciones.
mkdir -p "$(pwd | cut -c1-2)/AltamarDocs/Cotizaciones"
case "$1" in
    renrorix) dotnet build 001_RenroRix/src/RenroRix.vbproj -nologo -v q
              cd 001_RenroRix/src/bin/Debug/net48 && exec mono RenroRix.exe ;;
    garrira)  dotnet build 002_GarriRa/src/GarriRa.vbproj -nologo -v q
              # Form1 shows the version of the installed GarriRa.Exe under %programfiles%\Sistemas EJEMPLO\Ventas.
              export programfiles="${TMPDIR:-/tmp}/ProgramFiles"; unset processor_architecture
              mkdir -p "$programfiles/Sistemas EJEMPLO/Ventas"
              cp 002_GarriRa/src/bin/Debug/net48/GarriRa.exe "$programfiles/Sistemas EJEMPLO/Ventas/GarriRa.Exe"
              cd 002_GarriRa/src/bin/Debug/net48 && exec mono GarriRa.exe ;;
    *) echo "uso: bash iniciar.sh renrorix|garrira" >&2; exit 2 ;;
esac
