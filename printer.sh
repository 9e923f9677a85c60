#!/usr/bin/env bash
# Starts CUPS and makes its PDF printer (printer-driver-cups-pdf) the default when none is set.
# Printed PDFs land in /var/spool/cups-pdf/ANONYMOUS (or the user's ~/PDF).
set -e
running() { lpstat -r 2>/dev/null | grep -q 'scheduler is running'; }
if ! running; then
  cupsd
  for i in $(seq 1 50); do running && break; sleep 0.2; done
fi
if ! lpstat -d 2>/dev/null | grep -q 'destination:'; then
  lpstat -v PDF >/dev/null 2>&1 || lpadmin -p PDF -E -v cups-pdf:/ -m lsb/usr/cups-pdf/CUPS-PDF_opt.ppd
  lpadmin -d PDF
fi
lpstat -d
