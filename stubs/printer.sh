#!/usr/bin/env bash
# Stand-in for the receipt printer (a device that can't be had here): a CUPS queue named
# "Receipt" on cups-pdf, so each printed receipt lands as a PDF file in $HOME/PDF.
# Needs the Debian packages cups and printer-driver-cups-pdf; starts cupsd where it is not running.
set -e
if ! lpstat -r 2>/dev/null | grep -q "is running"; then
    mkdir -p /run/cups
    cupsd
    for _ in $(seq 1 50); do lpstat -r 2>/dev/null | grep -q "is running" && break; sleep 0.2; done
fi
mkdir -p "$HOME/PDF"   # cups-pdf's default output folder
# Prefix each PDF with its job id, so that receipts do not overwrite each other.
sed -i 's/^#\?Label .*/Label 1/' /etc/cups/cups-pdf.conf
if ! lpstat -p Receipt >/dev/null 2>&1; then
    ppd=$(lpinfo -m 2>/dev/null | awk '/CUPS-PDF_noopt/ {print $1; exit}')
    lpadmin -p Receipt -E -v cups-pdf:/ -m "$ppd"
fi
lpstat -p Receipt
