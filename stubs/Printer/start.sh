#!/usr/bin/env bash
# Starts the label printer stand-in (PrinterStub.vb) in the background, building it first if
# needed; does nothing when the port already accepts connections.
# Usage: stubs/Printer/start.sh [port (default 9100)] [label file (default ~/.snap-stubs/printer-labels.txt)]
set -e
DIR="$(cd "$(dirname "$0")" && pwd)"
PORT="${1:-9100}"
FILE="${2:-$HOME/.snap-stubs/printer-labels.txt}"
EXE="$DIR/bin/Debug/net48/PrinterStub.exe"
up() { (exec 3<>"/dev/tcp/127.0.0.1/$PORT") 2>/dev/null; }

if up; then echo "Printer stand-in already listening on 127.0.0.1:$PORT"; exit 0; fi
if [ ! -f "$EXE" ] || [ -n "$(find "$DIR" -maxdepth 1 -name '*.vb*' -newer "$EXE")" ]; then
    dotnet build "$DIR/Printer.vbproj" -nologo -v q -clp:NoSummary >&2
fi
mkdir -p "$HOME/.snap-stubs"
nohup mono "$EXE" "$PORT" "$FILE" >"$HOME/.snap-stubs/printer.log" 2>&1 &
for i in $(seq 1 100); do
    if up; then echo "Printer stand-in listening on 127.0.0.1:$PORT, labels go to $FILE"; exit 0; fi
    sleep 0.2
done
echo "Printer stand-in did not start, see $HOME/.snap-stubs/printer.log" >&2
exit 1
