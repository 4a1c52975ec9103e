#!/usr/bin/env bash
# The project's one test command: installs what is missing, starts MariaDB, builds and runs the tests.
set -euo pipefail
root=$(cd "$(dirname "$0")/.." && pwd)
export DEBIAN_FRONTEND=noninteractive LANG=es_ES.UTF-8
if ! command -v mono >/dev/null || ! command -v xvfb-run >/dev/null || ! command -v mysqld_safe >/dev/null ||
   ! command -v mysqldump >/dev/null || ! command -v vsftpd >/dev/null || ! command -v python3 >/dev/null; then
  apt-get update -q && apt-get install -y -q mono-complete xvfb xauth mariadb-server mariadb-client vsftpd python3
fi
bash "$root/tests/mariadb.sh"
# Stand-ins: the maker's server (its database, and its host name pointed at this machine).
mysql -uroot -px < "$root/stubs/servidor_fabricante.sql"
grep -q "www.velnenix.example" /etc/hosts || echo "127.0.0.1 www.velnenix.example" >> /etc/hosts
# The mail server and web mode's FTP server stand-ins; they outlive this script.
pgrep -f "smtp_sink.py /tmp/ralrotor-correos.txt" >/dev/null ||
  setsid -f python3 "$root/stubs/smtp_sink.py" /tmp/ralrotor-correos.txt </dev/null >/dev/null 2>&1
pgrep -x vsftpd >/dev/null || sh "$root/stubs/ftp_local.sh" ralrotor ralrotor >/dev/null 2>&1
out="$root/tests/RalroTor.Tests/bin/Debug/net48"
dotnet build "$root/tests/RalroTor.Tests/RalroTor.Tests.vbproj" >/dev/null || dotnet build "$root/tests/RalroTor.Tests/RalroTor.Tests.vbproj"
# The runner goes beside the tests, so that StartupPath & "\Resources\x" (a plain file name under Mono,
# in the folder above) finds the program's Resources.
cp "${NUGET_PACKAGES:-$HOME/.nuget/packages}"/xunit.runner.console/2.9.3/tools/net48/* "$out/"
for f in "$root"/src/Resources/*; do cp "$f" "$out/../net48\\Resources\\$(basename "$f")"; done
cd "$out"
# Mono may end the runner with another code when it aborts the program's UI thread at exit, so the
# result is read from the runner's summary.
timeout 1800 xvfb-run -a mono xunit.console.exe RalroTor.Tests.dll -noappdomain -parallel none 2>&1 | tee resultado.txt || true
read -r total errores fallos < <(grep -o "Total: [0-9]*, Errors: [0-9]*, Failed: [0-9]*" resultado.txt | tr -dc '0-9 ' | xargs)
echo "$((total - errores - fallos)) passed, $((errores + fallos)) failed"
[ "$total" -gt 0 ] && [ "$errores" -eq 0 ] && [ "$fallos" -eq 0 ]
