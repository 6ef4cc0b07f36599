#!/usr/bin/env bash
# Stand-in for the vendor's update server, which can't be had here: serves this folder over HTTP on
# localhost at the port of My.Resources.uri (python3's http.server does the serving), with version.txt
# and the built program as magickey.exe. Build the program first (see README.md).
set -e
here=$(cd "$(dirname "$0")" && pwd)
port=$(grep -o 'localhost:[0-9]*' "$here/../../src/My Project/Resources.resx" | cut -d: -f2)
cp "$here/../../src/bin/Debug/net48/MagicKey.exe" "$here/magickey.exe"
exec python3 -m http.server "$port" --bind 127.0.0.1 --directory "$here"
