#!/usr/bin/env bash
# Installs what is missing, builds the whole suite and runs the tests under mono and Xvfb.
# Ends with one line "N passed, N failed".
set -uo pipefail
cd "$(dirname "$0")"
need=""
for p in mono-complete xvfb xauth poppler-utils openssl; do
  dpkg -s "$p" >/dev/null 2>&1 || need="$need $p"
done
if [ -n "$need" ]; then
  apt-get update -q >/dev/null && DEBIAN_FRONTEND=noninteractive apt-get install -y -q $need >/dev/null || exit 1
fi
dotnet build JalraTro.sln -m:1 -v:q -nologo || exit 1
# The runner goes into bin/, so that Application.StartupPath in a test is the suite's folder.
pacchetti=$(dotnet nuget locals global-packages -l | sed 's/^global-packages: *//')
cp -u "$pacchetti"/xunit.runner.console/2.9.3/tools/net48/* bin/ || exit 1
export MONO_IOMAP=all STANDIN_SECONDI=2 PATH="$PWD/stubs/path:$PATH" MONO_PATH="$PWD/bin"
# A fresh home for the run: the programs write $HOME/JalraTro.
export HOME=$(mktemp -d /tmp/jalratro-home.XXXX)
(cd bin && bash ../stubs/casa.sh "$HOME")
rm -f bin/TestResults.xml
timeout 1800 xvfb-run -a mono bin/xunit.console.exe bin/Tests.dll -noshadow -noappdomain -xml bin/TestResults.xml
rc=$?
python3 - <<'PY'
import xml.etree.ElementTree as ET
try:
    a = ET.parse('bin/TestResults.xml').getroot().find('assembly')
    print(f"{a.get('passed')} passed, {int(a.get('failed')) + int(a.get('errors', 0))} failed")
except Exception as e:
    print('0 passed, 1 failed')
PY
exit $rc
