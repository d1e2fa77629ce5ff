#!/bin/sh
# Printer stand-in: CUPS with the cups-pdf driver gives a default printer "PDF" that writes each
# job as a PDF file into one folder. Needs the Debian packages cups and printer-driver-cups-pdf.
# Safe to run again.
set -e

OUT=/var/spool/cups-pdf/out
CONF=/etc/cups/cups-pdf.conf
PRELUDE=/etc/cups/cups-pdf-unique-fontnames.ps
GSCALL='%s -q -dCompatibilityLevel=%s -dNOPAUSE -dBATCH -dSAFER -sDEVICE=pdfwrite -sOutputFile="%s" -dAutoRotatePages=/PageByPage -dAutoFilterColorImages=false -dColorImageFilter=/FlateEncode -dPDFSETTINGS=/prepress -c -f '"$PRELUDE"' %s'

# Every job, whoever sends it, lands in $OUT; the job id ends each name so no job overwrites
# another. Ghostscript runs the prelude first so Chinese text stays readable (see the .ps file).
cp "$(dirname "$0")/unique-fontnames.ps" "$PRELUDE"
if ! grep -q "^Out $OUT\$" "$CONF" || ! grep -q "^Label 2\$" "$CONF" || ! grep -qF "$PRELUDE" "$CONF"; then
    sed -i -e '/^Out /d' -e '/^Label /d' -e '/^GSCall /d' "$CONF"
    # cups-pdf leaves the tail of the last line it read in a job's title: keep that line short.
    printf 'GSCall %s\nOut %s\nLabel 2\n' "$GSCALL" "$OUT" >> "$CONF"
fi
mkdir -p "$OUT"

# Start CUPS unless it answers already (in a container there is no systemd: start it directly).
if ! lpstat -r 2>/dev/null | grep -q "is running"; then
    mkdir -p /run/cups
    cupsd
    i=0
    until lpstat -r 2>/dev/null | grep -q "is running"; do
        i=$((i + 1))
        [ $i -gt 50 ] && { echo "cupsd did not start" >&2; exit 1; }
        sleep 0.2
    done
fi

if ! lpstat -p PDF >/dev/null 2>&1; then
    PPD=$(dpkg -L printer-driver-cups-pdf | grep -m1 'CUPS-PDF_opt\.ppd$' || true)
    [ -n "$PPD" ] || PPD=$(dpkg -L printer-driver-cups-pdf | grep -m1 '\.ppd$')
    lpadmin -p PDF -E -v cups-pdf:/ -P "$PPD" 2>/dev/null
fi
lpadmin -d PDF

echo "Default printer PDF; PDFs are written to $OUT"
