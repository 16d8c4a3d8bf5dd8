#!/usr/bin/env bash
# Stand-in for the printer, a device: CUPS with its PDF printer, from Debian's packages, as the
# default queue "PDF". What is printed lands as a PDF in ~/PDF of the user who prints.
set -e
DEBIAN_FRONTEND=noninteractive apt-get install -y -q cups printer-driver-cups-pdf >/dev/null
pgrep -x cupsd >/dev/null || cupsd
for i in $(seq 30); do lpstat -r | grep -q "is running" && break; sleep 1; done
lpadmin -p PDF -v cups-pdf:/ -E -P /usr/share/ppd/cups-pdf/CUPS-PDF_noopt.ppd
lpadmin -d PDF
