#!/usr/bin/env bash
# The printer's stand-in: makes sure a CUPS server runs with a cups-pdf queue ("PDF") as the
# default printer, starting cupsd and adding the queue when there is none. PDFs land in ~/PDF.
if command -v cupsd >/dev/null 2>&1; then
  lpstat -r >/dev/null 2>&1 || { cupsd; sleep 1; }
  if ! lpstat -d 2>/dev/null | grep -q "destination:"; then
    lpadmin -p PDF -E -v cups-pdf:/ -m lsb/usr/cups-pdf/CUPS-PDF_opt.ppd
    lpadmin -d PDF
  fi
fi
