#!/usr/bin/env bash
# Stand-in for the printer (a device): CUPS with a cups-pdf queue named PDF as the default printer,
# so that print jobs run as on a desktop; printed pages land as PDF files (cups-pdf's output folder,
# /var/spool/cups-pdf or ~/PDF). Needs the Debian packages cups and printer-driver-cups-pdf.
# Run as root; safe to repeat.
set -eu
if ! lpstat -d 2>/dev/null | grep -q 'PDF'; then
    if ! lpstat -r 2>/dev/null | grep -q 'is running'; then
        /usr/sbin/cupsd >/dev/null 2>&1 || true
        for _ in $(seq 1 50); do lpstat -r 2>/dev/null | grep -q 'is running' && break; sleep 0.2; done
    fi
    ppd=$(ls /usr/share/ppd/cups-pdf/*.ppd 2>/dev/null | head -n 1)
    lpadmin -p PDF -E -v cups-pdf:/ ${ppd:+-P "$ppd"} 2>/dev/null || lpadmin -p PDF -E -v cups-pdf:/ -m raw
    lpadmin -d PDF
    cupsenable PDF 2>/dev/null || true
    cupsaccept PDF 2>/dev/null || true
fi

echo "printer stand-in ready: $(lpstat -d 2>/dev/null)"
