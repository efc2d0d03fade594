#!/usr/bin/env bash
# Starts every stand-in of stubs/ that is not running yet and waits until each answers.
set -e
here=$(cd "$(dirname "$0")" && pwd)
for s in WebService Printer ftp; do
    [ -f "$here/$s/start.sh" ] && bash "$here/$s/start.sh"
done
