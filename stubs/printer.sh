#!/usr/bin/env bash
# Stand-in for a printer, which this machine has none of: starts CUPS with a cups-pdf queue named
# PDF and makes it the default, so the print dialogs list it and a print lands as a PDF in ~/PDF.
set -euo pipefail
pgrep -x cupsd >/dev/null || cupsd
for i in $(seq 50); do lpstat -r 2>/dev/null | grep -qx "scheduler is running" && break; sleep 0.2; done
lpadmin -p PDF -v cups-pdf:/ -E -m lsb/usr/cups-pdf/CUPS-PDF_opt.ppd
lpadmin -d PDF
