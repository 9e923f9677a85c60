#!/usr/bin/env bash
# Machine setup for running the program (after the Debian packages in README.md are installed):
# - the font that stands in for Meiryo (fonts.conf);
# - CUPS started, with its PDF printer (printer-driver-cups-pdf) as the default when none is set.
#   Printed PDFs land in ~/PDF (or /var/spool/cups-pdf/ANONYMOUS).
set -e
cd "$(dirname "$0")"
cp fonts.conf /etc/fonts/conf.d/60-meiryo.conf
fc-cache >/dev/null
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
