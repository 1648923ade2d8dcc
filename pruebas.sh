#!/bin/bash
# Builds everything (both programs, the stand-ins, the tests) and runs the tests under Mono and Xvfb.
set -e
cd "$(dirname "${BASH_SOURCE[0]}")"
dotnet build 002_GarriRa/src/GarriRa.vbproj -nologo -v q
dotnet build tests/Tests.vbproj -nologo -v q
source stubs/instalacion.sh
bash stubs/servicios.sh --recargar
set +e
xvfb-run -a mono ~/.nuget/packages/xunit.runner.console/2.9.3/tools/net472/xunit.console.exe \
    tests/bin/Debug/net48/Pruebas.dll -noshadow -parallel none -xml /tmp/pruebas.xml | tee /tmp/pruebas.log
rc=${PIPESTATUS[0]}
python3 - <<'PY'
import xml.etree.ElementTree as E
a = E.parse('/tmp/pruebas.xml').getroot().find('assembly')
print('%s passed, %s failed, %s skipped' % (a.get('passed'), int(a.get('failed')) + int(a.get('errors')), a.get('skipped')))
PY
exit $rc
