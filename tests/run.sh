#!/usr/bin/env bash
# Installs what the build and tests need (Debian's Mono, Xvfb with the openbox window manager, CUPS
# with a PDF queue), builds the program and its tests, and runs the tests under Xvfb, as on a desktop.
set -euo pipefail
cd "$(dirname "$0")/.."
need="mono-runtime mono-devel libmono-system-windows-forms4.0-cil libmono-system-data4.0-cil libmono-sqlite4.0-cil xvfb xauth openbox"
if ! dpkg -s $need >/dev/null 2>&1; then
  apt-get update -qq
  DEBIAN_FRONTEND=noninteractive apt-get install -y -qq $need >/dev/null
fi
bash stubs/printer.sh
dotnet build tests/BadgeTests.vbproj -nologo -v q
cd tests/bin/Debug/net48
MONO_IOMAP=all xvfb-run -a -s "-screen 0 1280x1024x24" sh -c 'openbox & sleep 1; mono BadgeTests.exe "$@"' sh "$@"
