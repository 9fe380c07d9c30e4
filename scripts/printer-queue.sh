#!/usr/bin/env bash
# Starts a CUPS queue named PDF (cups-pdf) that writes each printed job as a PDF file into
# $PDF_OUT (default /tmp/melralin-pdf): the printer that the printing plug-ins print on here.
set -e
PDF_OUT="${PDF_OUT:-/tmp/melralin-pdf}"
mkdir -p "$PDF_OUT"; chmod 1777 "$PDF_OUT"
sed -i "s|^#\?Out .*|Out $PDF_OUT|; s|^#\?UserUMask .*|UserUMask 0022|" /etc/cups/cups-pdf.conf
lpstat -r 2>/dev/null | grep -q "is running" || { /usr/sbin/cupsd -f & }
for i in $(seq 1 50); do lpstat -r 2>/dev/null | grep -q "is running" && break; sleep 0.2; done
lpadmin -p PDF -E -v cups-pdf:/ -m lsb/usr/cups-pdf/CUPS-PDF_opt.ppd -o TitlePref=1 -o Label=1
lpadmin -d PDF
