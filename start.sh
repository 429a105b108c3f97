#!/usr/bin/env bash
# Installs what the program needs, builds and starts the badge designer: on $DISPLAY when set,
# else under Xvfb.
set -euo pipefail
cd "$(dirname "$0")"
bash install.sh
dotnet build src/WindowsApplication1.vbproj -nologo -v q
cd src/bin/Debug/net48
if [ -n "${DISPLAY:-}" ]; then
  MONO_IOMAP=all exec mono WindowsApplication1.exe
else
  MONO_IOMAP=all exec xvfb-run -a -s "-screen 0 1280x1024x24" sh -c 'openbox & sleep 1; exec mono WindowsApplication1.exe'
fi
