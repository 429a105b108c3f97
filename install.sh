#!/usr/bin/env bash
# Installs what the program needs to build and run here, for the start and the test commands:
# Debian's Mono, Xvfb with the openbox window manager, the desktop's opener xdg-open (xdg-utils),
# and the printer stand-in.
set -euo pipefail
cd "$(dirname "$0")"
need="mono-runtime mono-devel libmono-system-windows-forms4.0-cil libmono-system-data4.0-cil libmono-sqlite4.0-cil xvfb xauth openbox xdg-utils"
if ! dpkg -s $need >/dev/null 2>&1; then
  apt-get update -qq
  DEBIAN_FRONTEND=noninteractive apt-get install -y -qq $need >/dev/null
fi
bash stubs/printer.sh
