#!/usr/bin/env bash
# Starts Snap the way its users run it here: builds it, starts the stand-ins of stubs/, then opens
# the window (no arguments; under Xvfb where there is no display) or runs one console job.
set -e
here=$(cd "$(dirname "$0")" && pwd)
dotnet build "$here/src/Snap.vbproj" -nologo -v q >/dev/null
bash "$here/stubs/start-all.sh" >&2
export MONO_IOMAP=all LANG=en_US.UTF-8 PATH="$here/stubs/ftp/bin:$PATH"
exe="$here/src/bin/Debug/net48/Snap.exe"
if [ $# -eq 0 ] && [ -z "$DISPLAY" ]; then exec xvfb-run -a mono "$exe"; fi
exec mono "$exe" "$@"
