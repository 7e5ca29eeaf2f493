#!/usr/bin/env bash
# The README's test command: starts the services, builds the solution and runs the xunit tests
# under Mono and Xvfb. Ends with "N passed, N failed" and the runner's exit code.
set -u
cd "$(dirname "$0")/.."
bash scripts/services.sh || exit 1
dotnet build Tempus.slnx -nologo -v q || exit 1
runner=$(ls -d "${NUGET_PACKAGES:-$HOME/.nuget/packages}"/xunit.runner.console/2.9.3/tools/net48/xunit.console.exe)
export MONO_IOMAP=all
# With no sound device, sounds play into the null device of stubs/alsa-null.conf.
aplay -l 2>/dev/null | grep -q '^card' || export ALSA_CONFIG_PATH=$PWD/stubs/alsa-null.conf
xvfb-run -a mono "$runner" Tests/bin/Debug/net48/Tempus.Tests.dll -parallel none -noshadow -xml r.xml "$@"
rc=$?
python3 - <<'PY'
import xml.etree.ElementTree as ET
try:
    a = ET.parse('r.xml').getroot().find('assembly')
    print(f"{a.get('passed')} passed, {int(a.get('failed')) + int(a.get('errors') or 0)} failed")
except Exception as e:
    print('0 passed, 0 failed (no results: %s)' % e)
PY
exit $rc
