#!/usr/bin/env bash
# Stand-in printer: CUPS with its PDF printer, from Debian's packages (cups, printer-driver-cups-pdf).
# Installs them where missing, starts cupsd where none runs and makes the PDF queue the default,
# so the program's Print reaches it through libcups. Printed pages land as PDF files under ~/PDF.
set -e
if ! command -v cupsd >/dev/null || [ ! -e /usr/lib/cups/backend/cups-pdf ]; then
  apt-get update
  DEBIAN_FRONTEND=noninteractive apt-get install -y cups printer-driver-cups-pdf
fi
pgrep -x cupsd >/dev/null || cupsd
for i in $(seq 50); do lpstat -r 2>/dev/null | grep -q "scheduler is running" && break; sleep 0.2; done
lpstat -v PDF >/dev/null 2>&1 || lpadmin -p PDF -E -v cups-pdf:/ -P /usr/share/ppd/cups-pdf/CUPS-PDF_opt.ppd
lpadmin -d PDF
