#!/usr/bin/env bash
# Starts ElriRix under Mono, optionally opening a saved .bng file: ./start.sh [file.bng]
# Builds the program first when it has not been built. A CUPS server with a cups-pdf queue as the
# default printer stands in for the printer (printer.sh); printed pages land as PDFs in ~/PDF.
set -euo pipefail
here=$(cd "$(dirname "$0")" && pwd)
exe="$here/src/bin/Debug/net48/ElriRix.exe"
[ -f "$exe" ] || dotnet build "$here/src/ElriRix.vbproj" -nologo -v q >&2
"$here/printer.sh"
# A US locale where none, or only the C locale, is set: the page setup code converts margins for
# metric regions as Windows needed, which Mono's own page setup dialog already does.
case "${LANG:-C}" in C|C.*|POSIX) LANG=en_US.UTF-8 ;; esac
# xchm's wxWidgets takes *.htm for XHTML from the system's MIME database and shows the pages as
# source; without that database it reads .htm as HTML.
export LANG MONO_IOMAP=all MONO_HELP_VIEWER=xchm wx_filesys_no_mimetypesmanager=1
exec mono "$exe" "$@"
