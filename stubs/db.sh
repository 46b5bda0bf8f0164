#!/usr/bin/env bash
# Stand-in database host: installs MariaDB where it is missing, starts it on 127.0.0.1 with
# lower_case_table_names=1 (the code names one table in several cases, as MySQL on Windows allows),
# and loads the stand-in mail database (hmailserver), the stand-in sign-in database (empowerdata),
# MGCheck, and the database user mailguard / mailguard that the program signs in with.
set -euo pipefail
here=$(cd "$(dirname "$0")" && pwd)
if ! command -v mariadbd >/dev/null; then
  apt-get update -q
  DEBIAN_FRONTEND=noninteractive apt-get install -y -q mariadb-server mariadb-client
fi
printf '[mysqld]\nbind-address = 127.0.0.1\nlower_case_table_names = 1\n' > /etc/mysql/mariadb.conf.d/99-mailguard.cnf
if mariadb-admin ping >/dev/null 2>&1 && [ "$(mariadb -N -e 'select @@lower_case_table_names')" != 1 ]; then
  mariadb-admin shutdown
fi
if ! mariadb-admin ping >/dev/null 2>&1; then
  mkdir -p /run/mysqld && chown mysql:mysql /run/mysqld
  (mysqld_safe >/dev/null 2>&1 &)
  for i in $(seq 60); do mariadb-admin ping >/dev/null 2>&1 && break; sleep 1; done
fi
mariadb -e "CREATE DATABASE IF NOT EXISTS hmailserver; CREATE DATABASE IF NOT EXISTS empowerdata;
  CREATE USER IF NOT EXISTS 'mailguard'@'localhost' IDENTIFIED BY 'mailguard';
  CREATE USER IF NOT EXISTS 'mailguard'@'127.0.0.1' IDENTIFIED BY 'mailguard';
  GRANT ALL ON hmailserver.* TO 'mailguard'@'localhost'; GRANT ALL ON hmailserver.* TO 'mailguard'@'127.0.0.1';
  GRANT ALL ON empowerdata.* TO 'mailguard'@'localhost'; GRANT ALL ON empowerdata.* TO 'mailguard'@'127.0.0.1';"
mariadb hmailserver < "$here/hmailserver.sql"
mariadb empowerdata < "$here/empowerdata.sql"
mariadb hmailserver < "$here/../src/MGCheck.sql"
