#!/bin/sh
# Stand-in printer for MiteZo (a device, not rebuilt): starts CUPS and makes a default queue,
# MiteZoPDF, that prints to PDF through Debian's cups-pdf backend (the PDF folder of the job's
# user's home), with the papers and resolution of CUPS's own Generic PostScript Printer driver
# (US Letter first, A4 and A5 further down, one resolution). Run as root.
set -e
lpstat -r 2>/dev/null | grep -q "is running" || cupsd
for i in $(seq 40); do lpstat -r 2>/dev/null | grep -q "is running" && break; sleep 0.25; done
lpadmin -p MiteZoPDF -v cups-pdf:/ -E -m drv:///sample.drv/generic.ppd
lpadmin -d MiteZoPDF
