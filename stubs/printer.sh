#!/usr/bin/env bash
# Printer stand-in: Debian's CUPS with the cups-pdf driver as the default printer "PDF". Each job
# printed to it becomes a PDF file in the printing user's ~/PDF (for root: /root/PDF).
set -euo pipefail
pkgs="cups-daemon cups-client printer-driver-cups-pdf"
if ! dpkg -s $pkgs >/dev/null 2>&1; then
  apt-get update -qq
  DEBIAN_FRONTEND=noninteractive apt-get install -y -qq --no-install-recommends $pkgs >/dev/null
fi
# lpstat -r exits 0 either way, so wait for its answer; start cupsd again if it is gone meanwhile.
for i in $(seq 60); do
  [ "$(lpstat -r 2>/dev/null)" = "scheduler is running" ] && break
  pgrep -x cupsd >/dev/null || cupsd
  sleep 0.5
done
lpstat -p PDF >/dev/null 2>&1 || lpadmin -p PDF -E -v cups-pdf:/ -P /usr/share/ppd/cups-pdf/CUPS-PDF_opt.ppd
lpadmin -d PDF
