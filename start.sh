#!/usr/bin/env bash
# Builds and starts the program: MariaDB running, Spanish regional settings, under Xvfb when there
# is no screen, from a working folder of its own (run/) with the Resources files beside the exe.
set -euo pipefail
root=$(cd "$(dirname "$0")" && pwd)
export LANG=es_ES.UTF-8
bash "$root/tests/mariadb.sh"
dotnet build -c Release -o "$root/run/app" "$root/src/RalroTor.vbproj" >/dev/null
cd "$root/run"
# Under Mono, StartupPath & "\Resources\x" names the file "app\Resources\x" beside the app folder.
for f in "$root"/src/Resources/*; do cp "$f" "app\\Resources\\$(basename "$f")"; done
if [ -n "${DISPLAY:-}" ]; then exec mono app/RalroTor.exe; else exec xvfb-run -a mono app/RalroTor.exe; fi
