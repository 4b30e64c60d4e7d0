#!/bin/bash
# Starts CUPS with a cups-pdf printer, CompteRendu, as the default destination (run as root), for the
# result screen's "Imprimer Compte-Rendu". Needs Debian's cups and printer-driver-cups-pdf.
# Usage: start-cups.sh [folder]   (default /tmp/cups-pdf-tests): each job printed there becomes a PDF file.
set -e
D=${1:-/tmp/cups-pdf-tests}
mkdir -p "$D"
chmod 1777 "$D"
sed -i "s#^Out .*#Out $D#" /etc/cups/cups-pdf.conf
pgrep -x cupsd >/dev/null || /usr/sbin/cupsd
for i in $(seq 50); do lpstat -r >/dev/null 2>&1 && break; sleep 0.1; done
lpadmin -p CompteRendu -v cups-pdf:/ -P /usr/share/ppd/cups-pdf/CUPS-PDF_opt.ppd -E 2>/dev/null
lpadmin -d CompteRendu
