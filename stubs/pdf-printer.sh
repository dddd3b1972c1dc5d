#!/usr/bin/env bash
# Printer stand-in: starts Debian's CUPS (cupsd) and adds a queue "PDF" that prints through cups-pdf
# (packages cups and printer-driver-cups-pdf). Mono's System.Drawing.Printing then lists the printer
# with its paper sizes, and a printed job lands as a PDF file in ~/PDF of the user who printed.
# Run as root; running it again does nothing more than check the queue.
set -eu
if [ "$(lpstat -r 2>/dev/null)" != "scheduler is running" ]; then
    cupsd
    for i in $(seq 1 50); do [ "$(lpstat -r 2>/dev/null)" = "scheduler is running" ] && break; sleep 0.2; done
fi
if ! lpstat -p PDF >/dev/null 2>&1; then
    lpadmin -p PDF -E -v cups-pdf:/ -P /usr/share/ppd/cups-pdf/CUPS-PDF_opt.ppd
fi
lpadmin -d PDF
lpstat -p PDF
