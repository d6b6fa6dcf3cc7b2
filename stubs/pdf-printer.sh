#!/usr/bin/env bash
# Stand-in for a printer: a virtual PDF printer from Debian's cups and printer-driver-cups-pdf,
# made the default destination. Printed pages land as PDF files in cups-pdf's output folder
# ($HOME/PDF for root), one file a job.
set -euo pipefail
if ! dpkg -s cups printer-driver-cups-pdf >/dev/null 2>&1; then
  apt-get update
  DEBIAN_FRONTEND=noninteractive apt-get install -y cups printer-driver-cups-pdf
fi
# Label 1 puts the job id into each file's name, so that no print overwrites another.
sed -i 's/^#\?Label .*/Label 1/' /etc/cups/cups-pdf.conf
pgrep -x cupsd >/dev/null || cupsd
for _ in $(seq 30); do lpstat -r >/dev/null 2>&1 && break; sleep 1; done
lpadmin -p PDF -E -v cups-pdf:/ -m lsb/usr/cups-pdf/CUPS-PDF_noopt.ppd
lpadmin -d PDF
