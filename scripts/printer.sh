#!/usr/bin/env bash
# The PDF printer stand-in for the receipt printer this machine lacks: Debian's cups with
# printer-driver-cups-pdf. Installs them if missing, starts cupsd if it is not running, and makes
# a cups-pdf queue named PDF the default printer. Every printed page lands as a PDF file in
# $BRIVARIA_PDF (default /tmp/brivaria-pdf).
set -e
pdf=${BRIVARIA_PDF:-/tmp/brivaria-pdf}
if ! command -v cupsd >/dev/null || [ ! -e /usr/lib/cups/backend/cups-pdf ]; then
  apt-get update -qq
  DEBIAN_FRONTEND=noninteractive apt-get install -y -qq cups printer-driver-cups-pdf >/dev/null
fi
mkdir -p "$pdf"
chmod 1777 "$pdf"
sed -i -e "s|^#\?Out .*|Out $pdf|" -e "s|^#\?AnonDirName .*|AnonDirName $pdf|" /etc/cups/cups-pdf.conf
grep -q "^AnonDirName" /etc/cups/cups-pdf.conf || echo "AnonDirName $pdf" >>/etc/cups/cups-pdf.conf
if ! lpstat -r >/dev/null 2>&1 || lpstat -r | grep -q "not running"; then
  cupsd
  for i in $(seq 1 20); do lpstat -r 2>/dev/null | grep -q "is running" && break; sleep 0.5; done
fi
# cups-pdf's PPD, which Mono reads for the paper sizes, with the PostScript handed to the backend as
# Mono drew it: CUPS's pstops applied a landscape job's turn again and landed its page 2 turned.
ppd=$(mktemp)
sed 's|^\*% cupsFilter: .*|*cupsFilter: "application/postscript 0 -"|' /usr/share/ppd/cups-pdf/CUPS-PDF_opt.ppd >"$ppd"
lpadmin -p PDF -E -v cups-pdf:/ -P "$ppd"
rm -f "$ppd"
lpadmin -d PDF
echo "Default printer PDF; printed pages land in $pdf"
