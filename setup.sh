#!/usr/bin/env bash
# Installs, from Debian's packages, what builds, runs and tests the four parts, and starts the
# print service with the PDF printer as the default printer. Run as root.
set -e
export DEBIAN_FRONTEND=noninteractive
apt-get update -qq
apt-get install -y -qq mono-complete xvfb xauth openbox gcc libx11-dev sqlite3 cups printer-driver-cups-pdf >/dev/null
apt-get install -y -qq poppler-utils >/dev/null   # pdftotext and pdfinfo, for the tests of printing
# The print service, with the cups-pdf queue "PDF" as the default printer: what is printed lands as
# a PDF file in the printing user's ~/PDF.
pgrep -x cupsd >/dev/null || cupsd
for i in $(seq 30); do lpstat -r >/dev/null 2>&1 && break; sleep 1; done
lpstat -v PDF >/dev/null 2>&1 || lpadmin -p PDF -E -v cups-pdf:/ -P /usr/share/ppd/cups-pdf/CUPS-PDF_opt.ppd 2>/dev/null
lpadmin -d PDF
