#!/usr/bin/env bash
# Installs what the program needs (install.sh, as the start command does), builds the program and
# its tests, and runs the tests under Xvfb, as on a desktop, stopping them if they hang.
set -euo pipefail
cd "$(dirname "$0")/.."
bash install.sh
dotnet build tests/BadgeTests.vbproj -nologo -v q
cd tests/bin/Debug/net48
MONO_IOMAP=all xvfb-run -a -s "-screen 0 1280x1024x24" sh -c 'openbox & sleep 1; timeout -k 30 900 mono BadgeTests.exe "$@"' sh "$@"
