#!/usr/bin/env bash
# Starts ElriRix under Mono, optionally opening a saved .bng file: ./start.sh [file.bng]
# Builds the program first when it has not been built. A CUPS server with a cups-pdf queue as the
# default printer stands in for the printer; printed pages land as PDFs in ~/PDF.
set -euo pipefail
here=$(cd "$(dirname "$0")" && pwd)
exe="$here/src/bin/Debug/net48/ElriRix.exe"
[ -f "$exe" ] || dotnet build "$here/src/ElriRix.vbproj" -nologo -v q >&2
if command -v cupsd >/dev/null; then
  lpstat -r >/dev/null 2>&1 || { cupsd; sleep 1; }
  if ! lpstat -d 2>/dev/null | grep -q "destination:"; then
    lpadmin -p PDF -E -v cups-pdf:/ -m lsb/usr/cups-pdf/CUPS-PDF_opt.ppd
    lpadmin -d PDF
  fi
fi
export MONO_IOMAP=all MONO_HELP_VIEWER=xchm
exec mono "$exe" "$@"
