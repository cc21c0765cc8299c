#!/usr/bin/env bash
# Stand-in for the receipt printers POS-80A and POS-80B (devices that cannot be had here): CUPS
# with cups-pdf queues of those names, POS-80A the default printer. Every printed ticket becomes a
# PDF in /var/spool/cups-pdf/<queue>/, which `pdftotext -layout` reads.
set -euo pipefail
need=""
for p in cups printer-driver-cups-pdf poppler-utils fonts-liberation; do
  dpkg -s "$p" >/dev/null 2>&1 || need="$need $p"
done
if [ -n "$need" ]; then
  apt-get update -q && DEBIAN_FRONTEND=noninteractive apt-get install -y -q $need >/dev/null
fi
pgrep -x cupsd >/dev/null || { /usr/sbin/cupsd; sleep 1; }
for q in POS-80A POS-80B; do
  mkdir -p "/var/spool/cups-pdf/$q"
  printf 'Out /var/spool/cups-pdf/%s\nGrp lpadmin\nAnonDirName /var/spool/cups-pdf/%s\nAnonUser root\nUserUMask 0000\n' "$q" "$q" > "/etc/cups/cups-pdf-$q.conf"
  lpstat -p "$q" >/dev/null 2>&1 || lpadmin -p "$q" -E -v "cups-pdf:/$q" -m lsb/usr/cups-pdf/CUPS-PDF_opt.ppd
done
lpadmin -d POS-80A
echo "Printers POS-80A (default) and POS-80B: PDFs in /var/spool/cups-pdf/POS-80A and /var/spool/cups-pdf/POS-80B"
