#!/bin/bash
# Installs what the program and its tests need on Debian 12 (run as root), and sets up the
# virtual PDF printer that Print writes to (a print lands as a PDF in ~/PDF/).
set -e
apt-get update -q
DEBIAN_FRONTEND=noninteractive apt-get install -y -q mono-devel libmono-system-xml-linq4.0-cil \
    libgdiplus xvfb xdotool gcc cups printer-driver-cups-pdf poppler-utils
pgrep -x cupsd >/dev/null || cupsd
for i in $(seq 50); do lpstat -r >/dev/null 2>&1 && break; sleep 0.2; done
lpadmin -p PDF -v cups-pdf:/ -P /usr/share/ppd/cups-pdf/CUPS-PDF_opt.ppd -E
lpadmin -d PDF
