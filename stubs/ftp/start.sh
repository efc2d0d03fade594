#!/usr/bin/env bash
# Builds the ftp.exe stand-in (FtpStub.vb -> stubs/ftp/bin/ftp.exe) if needed and starts a real FTP
# server (Debian's python3-pyftpdlib) on 127.0.0.1 in the background; does nothing more when the
# server already answers. FTP jobs need stubs/ftp/bin on PATH.
# Usage: stubs/ftp/start.sh [port (21)] [user (snap)] [password (snapftp)] [folder (~/.snap-stubs/ftp-root)]
set -e
DIR="$(cd "$(dirname "$0")" && pwd)"
PORT="${1:-21}"
FTPUSER="${2:-snap}"
FTPPASS="${3:-snapftp}"
ROOT="${4:-$HOME/.snap-stubs/ftp-root}"
up() { (exec 3<>"/dev/tcp/127.0.0.1/$PORT" && read -r -t 2 banner <&3 && [[ "$banner" == 220* ]]) 2>/dev/null; }

if [ ! -f "$DIR/bin/ftp.exe" ] || [ -n "$(find "$DIR" -maxdepth 1 -name '*.vb*' -newer "$DIR/bin/ftp.exe")" ]; then
    dotnet build "$DIR/ftp.vbproj" -nologo -v q -clp:NoSummary >&2
fi
chmod +x "$DIR/bin/ftp.exe"   # Mono's Process.Start finds a program on PATH only when it is executable
if up; then echo "FTP server already answering on 127.0.0.1:$PORT"; exit 0; fi
mkdir -p "$ROOT" "$HOME/.snap-stubs"
nohup /usr/bin/python3 -m pyftpdlib -i 127.0.0.1 -p "$PORT" -u "$FTPUSER" -P "$FTPPASS" -d "$ROOT" -w \
    >"$HOME/.snap-stubs/ftp-server.log" 2>&1 &
for i in $(seq 1 100); do
    if up; then echo "FTP server on 127.0.0.1:$PORT, user $FTPUSER, password $FTPPASS, folder $ROOT"; exit 0; fi
    sleep 0.2
done
echo "FTP server did not start, see $HOME/.snap-stubs/ftp-server.log" >&2
exit 1
