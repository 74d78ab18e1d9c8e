#!/bin/bash
# STAND-IN for a real printer: Debian's CUPS with the cups-pdf driver. Starts cupsd unless it runs
# and makes a PDF queue the default printer; each job then lands as a PDF file in ~/PDF.
set -e
pgrep -x cupsd >/dev/null || /usr/sbin/cupsd
for i in $(seq 50); do lpstat -r 2>/dev/null | grep -q "is running" && break; sleep 0.2; done
lpadmin -p PDF -E -v cups-pdf:/ -m lsb/usr/cups-pdf/CUPS-PDF_opt.ppd 2>/dev/null
lpoptions -d PDF >/dev/null
