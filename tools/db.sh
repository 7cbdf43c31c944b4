#!/usr/bin/env bash
# Starts MariaDB on this machine if it is not running, and makes the daemon engine's database
# (user "daemon", password "daemon", database "mascotdaemon") with the schema of schema/mariadb.sql.
set -euo pipefail
here=$(cd "$(dirname "$0")/.." && pwd)
if ! mysqladmin --protocol=socket ping >/dev/null 2>&1; then
  mkdir -p /run/mysqld && chown mysql:mysql /run/mysqld 2>/dev/null || true
  (mysqld_safe --user=mysql --bind-address=127.0.0.1 >/dev/null 2>&1 &)
  for i in $(seq 1 60); do mysqladmin --protocol=socket ping >/dev/null 2>&1 && break; sleep 1; done
fi
mysql --protocol=socket <<SQL
CREATE DATABASE IF NOT EXISTS ${DAEMON_DB:-mascotdaemon};
CREATE USER IF NOT EXISTS 'daemon'@'localhost' IDENTIFIED BY 'daemon';
CREATE USER IF NOT EXISTS 'daemon'@'127.0.0.1' IDENTIFIED BY 'daemon';
GRANT ALL ON *.* TO 'daemon'@'localhost';
GRANT ALL ON *.* TO 'daemon'@'127.0.0.1';
SQL
mysql --protocol=socket "${DAEMON_DB:-mascotdaemon}" < "$here/schema/mariadb.sql"
