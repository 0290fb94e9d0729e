#!/usr/bin/env bash
# Stand-in for the program's download server, which can't be had here. It builds the stand-in
# ps3-menu.dll and format.exe, lays them out where the program asks for them (multitools/ps3/ps3-menu.dll
# and format.exe under the server's address), serves that folder on 127.0.0.1:8731 with python3's
# http.server, runs the command it is given, and stops the server when that command ends.
# Usage: bash stubs/server.sh COMMAND [ARG...]
set -euo pipefail
here=$(cd "$(dirname "$0")" && pwd)
www=$here/www
for project in ps3-menu format; do dotnet build "$here/$project/$project.vbproj" -nologo -v q; done
rm -rf "$www" && mkdir -p "$www/multitools/ps3"
cp "$here/ps3-menu/bin/Debug/net48/ps3-menu.dll" "$www/multitools/ps3/"
cp "$here/format/bin/Debug/net48/format.exe" "$www/"
python3 -m http.server --bind 127.0.0.1 --directory "$www" 8731 >/dev/null 2>&1 &
server=$!; trap "kill $server" EXIT
until (exec 3<>/dev/tcp/127.0.0.1/8731) 2>/dev/null; do sleep 0.2; done
"$@"
