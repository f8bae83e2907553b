#!/usr/bin/env bash
# Builds ObdeVio and its tests, then runs the tests under Mono inside Xvfb, with the cups-pdf
# printer as default. Ends with 'N passed, N failed' from the runner's own counts.
set -uo pipefail
cd "$(dirname "$0")/.."
bash impresora.sh
dotnet build tests/ObdeVio.Tests.vbproj -nologo -v quiet || exit 1
runner=$(ls -d ~/.nuget/packages/xunit.runner.console/2.9.3/tools/net48/xunit.console.exe)
cd tests/bin/Debug
export LANG=es_CR.UTF-8 MONO_IOMAP=all
xvfb-run -a -s "-screen 0 1280x1024x24" mono "$runner" ObdeVio.Tests.dll -parallel none -noshadow -xml resultado.xml "$@" 2>&1 | grep -v -e "Gtk-WARNING" -e "fallback 'C' locale"
rc=${PIPESTATUS[0]}
python3 - <<'PY'
import xml.etree.ElementTree as ET
a = ET.parse("resultado.xml").getroot().find("assembly")
print(f"{a.get('passed')} passed, {int(a.get('failed')) + int(a.get('errors'))} failed")
PY
exit $rc
