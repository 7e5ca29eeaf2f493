#!/usr/bin/env bash
# The README's start command: starts MariaDB and the PDF printer, builds the program when it is
# missing or older than a source file, then runs Tempus.exe under Mono (under xvfb-run when there
# is no display).
set -e
cd "$(dirname "$0")/.."
bash scripts/services.sh
exe=Tempus/bin/Debug/net48/Tempus.exe
if [ ! -f "$exe" ] || [ -n "$(find elrovo.powerpacks.vs Elrovo.DLL Tempus -path '*/obj' -prune -o -path '*/bin' -prune -o -type f -newer "$exe" -print -quit)" ]; then
  dotnet build Tempus.slnx -nologo -v q && touch "$exe"
fi
# With no sound device, sounds play into the null device of stubs/alsa-null.conf.
aplay -l 2>/dev/null | grep -q '^card' || export ALSA_CONFIG_PATH=$PWD/stubs/alsa-null.conf
cd "$(dirname "$exe")"
export MONO_IOMAP=all
if [ -n "${DISPLAY:-}" ]; then exec mono Tempus.exe "$@"; else exec xvfb-run -a mono Tempus.exe "$@"; fi
