#!/usr/bin/env bash
# Starts cupsd where it isn't running and makes a cups-pdf queue the default printer; the
# printed pages land as a PDF in ~/PDF.
# lpstat -r answers 0 whether or not the scheduler runs, so its words are read.
corre() { LC_ALL=C lpstat -r 2>/dev/null | grep -q "is running"; }
corre || { cupsd; for i in $(seq 20); do corre && break; sleep 0.5; done; }
lpstat -p PDF >/dev/null 2>&1 || lpadmin -p PDF -v cups-pdf:/ -m lsb/usr/cups-pdf/CUPS-PDF_opt.ppd -E 2>/dev/null
lpadmin -d PDF
