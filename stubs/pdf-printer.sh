#!/bin/bash
# Stand-in for a real printer: Debian's CUPS with a cups-pdf queue named PDF, made the default, so
# that Mono's print preview finds an installed printer. Needs the packages cups and
# printer-driver-cups-pdf. Run as root.
set -e
pgrep -x cupsd >/dev/null || /usr/sbin/cupsd
for i in $(seq 1 20); do lpstat -r 2>/dev/null | grep -q "is running" && break; sleep 0.5; done
lpadmin -p PDF -E -v cups-pdf:/ -P /usr/share/ppd/cups-pdf/CUPS-PDF_opt.ppd
lpadmin -d PDF
