#!/usr/bin/env bash
# Stand-in for the printer (a device, not rebuilt): Debian's CUPS with the cups-pdf virtual printer "PDF"
# as the default printer. What the program sends to the printer (PrintDocument.Print, the grids' Print)
# lands as a PDF file in $IMPRESORA_PDF (default /tmp/impresora-pdf). Needs root (cupsd, lpadmin).
set -euo pipefail
OUT="${IMPRESORA_PDF:-/tmp/impresora-pdf}"
mkdir -p "$OUT" && chmod 1777 "$OUT"
sed -i -E "s|^#?Out .*|Out $OUT|; s|^#?AnonDirName .*|AnonDirName $OUT|" /etc/cups/cups-pdf.conf
pgrep -x cupsd >/dev/null || cupsd
for _ in $(seq 1 30); do lpstat -r >/dev/null 2>&1 && break; sleep 0.5; done
lpstat -p PDF >/dev/null 2>&1 || lpadmin -p PDF -v cups-pdf:/ -E -P /usr/share/ppd/cups-pdf/CUPS-PDF_opt.ppd 2>/dev/null
lpadmin -d PDF
