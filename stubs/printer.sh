#!/bin/bash
# Printer stand-in: a device can't be had here, so Debian's cups with a cups-pdf queue "PDF",
# made the default printer, takes its place. Printed pages land as PDF files in ~/PDF.
set -e
mkdir -p /run/cups "$HOME/PDF"
pgrep -x cupsd >/dev/null || /usr/sbin/cupsd
for i in $(seq 1 30); do lpstat -r >/dev/null 2>&1 && break; sleep 1; done
lpadmin -p PDF -v cups-pdf:/ -P /usr/share/ppd/cups-pdf/CUPS-PDF_opt.ppd -E
lpadmin -d PDF
