#!/usr/bin/env bash
# Stand-in for the Windows printer: Debian's CUPS with the cups-pdf printer "PDF" as the default
# printer, so that Mono lists a printer and PrintDocument output lands as PDF files in
# /var/spool/cups-pdf/<user>/ (root: /var/spool/cups-pdf/root/). Needs the packages cups, cups-pdf
# and cups-bsd (.ci/run installs them); run as root. Safe to run again.
set -eu
sed -i 's|^#\?Out .*|Out /var/spool/cups-pdf/${USER}|' /etc/cups/cups-pdf.conf
sed -i 's|^IdleExitTimeout .*|IdleExitTimeout 0|' /etc/cups/cupsd.conf
mkdir -p /run/cups /var/spool/cups-pdf
if ! lpstat -r 2>/dev/null | grep -q "is running"; then
  /usr/sbin/cupsd
  for i in $(seq 50); do lpstat -r 2>/dev/null | grep -q "is running" && break; sleep 0.2; done
fi
if ! lpstat -p PDF >/dev/null 2>&1; then
  lpadmin -p PDF -E -v cups-pdf:/ -P /usr/share/ppd/cups-pdf/CUPS-PDF_opt.ppd
fi
cupsenable PDF
cupsaccept PDF
lpadmin -d PDF
lpstat -d
