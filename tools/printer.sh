#!/bin/bash
# Printer stand-in: starts CUPS when it is not running and adds the cups-pdf queue "PDF" as the
# default printer when there is none. Printed pages land as PDF files in the folder it prints.
set -e
if ! lpstat -r 2>/dev/null | grep -q "is running"; then
    mkdir -p /run/cups
    cupsd
    for i in $(seq 1 50); do lpstat -r 2>/dev/null | grep -q "is running" && break; sleep 0.2; done
fi
if ! lpstat -d 2>/dev/null | grep -q "destination:"; then
    lpstat -p PDF >/dev/null 2>&1 || lpadmin -p PDF -v cups-pdf:/ -E -m lsb/usr/cups-pdf/CUPS-PDF_opt.ppd
    lpadmin -d PDF
fi
OUT=$(sed -n 's/^Out[[:space:]]\+//p' /etc/cups/cups-pdf.conf | tail -1)
OUT=${OUT:-/var/spool/cups-pdf/\${USER\}}
OUT=${OUT//\$\{HOME\}/$HOME}
echo "${OUT//\$\{USER\}/$(id -un)}"
