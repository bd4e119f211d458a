#!/usr/bin/env bash
# Starts CUPS with a cups-pdf queue named PDF as the default printer; each job lands as a PDF in ~/PDF/.
set -eu
lpstat -r 2>/dev/null | grep -q "is running" || /usr/sbin/cupsd
for _ in $(seq 50); do lpstat -r 2>/dev/null | grep -q "is running" && break; sleep 0.2; done
lpstat -v PDF >/dev/null 2>&1 || lpadmin -p PDF -v cups-pdf:/ -P /usr/share/ppd/cups-pdf/CUPS-PDF_opt.ppd -E
lpadmin -d PDF
