#!/usr/bin/env bash
# Starts cupsd where it isn't running and makes a cups-pdf queue the default printer; the
# printed pages land as a PDF in ~/PDF.
lpstat -r >/dev/null 2>&1 || { cupsd; sleep 2; }
lpstat -p PDF >/dev/null 2>&1 || lpadmin -p PDF -v cups-pdf:/ -m lsb/usr/cups-pdf/CUPS-PDF_opt.ppd -E 2>/dev/null
lpadmin -d PDF
