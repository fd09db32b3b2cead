#!/bin/sh
# Makes the printer ready for printed letters, on Debian, run as root:
#   sh stubs/cups-pdf.sh
# It installs nothing: cups and printer-driver-cups-pdf must be installed first
# (apt-get install -y cups printer-driver-cups-pdf). It then
#  - starts the CUPS scheduler (cupsd) if it is not running, and waits until it answers;
#  - adds the cups-pdf printer "PDF" if CUPS has none of that name, and makes it the default.
# Mono's System.Drawing.Printing lists and prints to CUPS's printers through libcups; cups-pdf
# writes each printed job as a PDF file into ~/PDF of the user who printed (/root/PDF for root).
# Running it again changes nothing.
set -e

if ! lpstat -r 2>/dev/null | grep -q 'scheduler is running'; then
    service cups start >/dev/null 2>&1 || cupsd
    i=0
    until lpstat -r 2>/dev/null | grep -q 'scheduler is running'; do
        i=$((i + 1))
        if [ "$i" -ge 60 ]; then
            echo "CUPS did not start" >&2
            exit 1
        fi
        sleep 1
    done
fi

if ! lpstat -p PDF >/dev/null 2>&1; then
    lpadmin -p PDF -E -v cups-pdf:/ -P /usr/share/ppd/cups-pdf/CUPS-PDF_opt.ppd 2>/dev/null
fi
lpadmin -d PDF
echo "CUPS ready: default printer PDF (cups-pdf), PDFs in ~/PDF"
