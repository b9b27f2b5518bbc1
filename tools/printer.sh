#!/usr/bin/env bash
# The label printer is a device: CUPS with a cups-pdf queue stands in for it and makes the
# default printer, which writes each label as a PDF under ~/PDF.
set -e
pgrep -x cupsd >/dev/null || cupsd
for i in $(seq 50); do lpstat -r >/dev/null 2>&1 && break; sleep 0.2; done
lpadmin -p PDF -v cups-pdf:/ -P /usr/share/ppd/cups-pdf/CUPS-PDF_opt.ppd -E
lpadmin -d PDF
