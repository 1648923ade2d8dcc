# Sourced by iniciar.sh and pruebas.sh after the build: gives the programs what they read on this machine,
# as an installation would. The quotation forms show the version of the installed GarriRa.Exe under
# %programfiles% ("Norte Software" for RenroRix's, "Sistemas EJEMPLO" for GarriRa's), and the quotation
# print exports to <drive of the current folder>\AltamarDocs\Cotizaciones. Backslash paths need MONO_IOMAP.
export MONO_IOMAP=all programfiles="${TMPDIR:-/tmp}/ProgramFiles"
unset processor_architecture
for carpeta in "Norte Software" "Sistemas EJEMPLO"; do
    mkdir -p "$programfiles/$carpeta/Ventas"
    cp 002_GarriRa/src/bin/Debug/net48/GarriRa.exe "$programfiles/$carpeta/Ventas/GarriRa.Exe"
done
mkdir -p "$(pwd | cut -c1-2)/AltamarDocs/Cotizaciones"
