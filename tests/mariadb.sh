#!/usr/bin/env bash
# Starts MariaDB when it is not running and gives root the password "x" over TCP.
set -euo pipefail
if ! mysqladmin ping --silent >/dev/null 2>&1; then
  pgrep -x mariadbd >/dev/null || pgrep -x mysqld >/dev/null || (mysqld_safe --user=mysql >/dev/null 2>&1 &)
  for _ in $(seq 60); do mysqladmin ping --silent 2>/dev/null && break; sleep 1; done
fi
# Checked over TCP, as the program connects: by the socket, Debian's root gets in whatever the password.
mysql -h127.0.0.1 -uroot -px -e 'select 1' >/dev/null 2>&1 ||
  mysql -uroot -e "ALTER USER root@localhost IDENTIFIED VIA mysql_native_password USING PASSWORD('x')"
