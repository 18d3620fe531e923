#!/bin/sh
# Printer stand-in: a CUPS printer (Debian's cups) that writes each job to a file, so that
# preview and print work under Mono. It becomes the default: Generic PDF Printer, 600 dpi, Letter.
# Usage: sh stubs/printer.sh [output file]   (default /tmp/galtarix-printer.out)
set -e
OUT=${1:-/tmp/galtarix-printer.out}
command -v cupsd >/dev/null || DEBIAN_FRONTEND=noninteractive apt-get install -y cups
if ! grep -q '^FileDevice Yes' /etc/cups/cups-files.conf; then
  echo 'FileDevice Yes' >> /etc/cups/cups-files.conf
  pkill -x cupsd || true
  while pgrep -x cupsd >/dev/null; do sleep 1; done
fi
pgrep -x cupsd >/dev/null || cupsd
until lpstat -r | grep -q 'scheduler is running'; do sleep 1; done
touch "$OUT" && chmod 666 "$OUT"
lpadmin -p Galtarix -E -v "file://$OUT" -m lsb/usr/cupsfilters/Generic-PDF_Printer-PDF.ppd
lpadmin -d Galtarix
# A 300 dpi printer for the resolution warning: PRINTER=GaltarixLow makes it the default.
lpadmin -p GaltarixLow -E -v file:///dev/null -m drv:///sample.drv/generic.ppd
