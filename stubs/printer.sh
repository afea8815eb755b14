#!/bin/sh
# Stand-in for a printer: this machine has none, so Form1's 打印 (PrintDocument1.Print) goes to a
# local CUPS scheduler whose default queue prints to PDF files in ~/PDF (Debian's cups and
# printer-driver-cups-pdf). Run as root before the program or the tests start.
if ! lpstat -r | grep -q "scheduler is running"; then
  cupsd
  for n in 1 2 3 4 5 6 7 8 9 10; do lpstat -r | grep -q "scheduler is running" && break; sleep 1; done
fi
lpstat -p PDF >/dev/null 2>&1 || lpadmin -p PDF -v cups-pdf:/ -E -P /usr/share/ppd/cups-pdf/CUPS-PDF_noopt.ppd
lpadmin -d PDF
