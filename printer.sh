#!/usr/bin/env bash
# The printer's stand-in: makes sure a CUPS server runs with a cups-pdf queue ("PDF") as the
# default printer, starting cupsd and adding the queue when there is none. Its driver is
# cups-pdf's, with the US Letter paper named "Letter" as Windows drivers name it, the default.
# PDFs land in ~/PDF.
# lpstat -r exits with 0 also when it says the scheduler is not running.
running() { lpstat -r 2>/dev/null | grep -q "^scheduler is running"; }
if command -v cupsd >/dev/null 2>&1; then
  if ! running; then
    cupsd
    for i in $(seq 20); do running && break; sleep 0.5; done
  fi
  if ! lpstat -d 2>/dev/null | grep -q "destination:"; then
    ppd=$(mktemp)
    sed 's|Letter/US Letter:|Letter/Letter:|' /usr/share/ppd/cups-pdf/CUPS-PDF_opt.ppd > "$ppd"
    lpadmin -p PDF -E -v cups-pdf:/ -P "$ppd" -o PageSize=Letter
    lpadmin -d PDF
    rm -f "$ppd"
  fi
fi
