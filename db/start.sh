#!/bin/bash
# Starts a MariaDB server for the module with db/my.cnf (data in ${CYROTIX_DATA:-/var/tmp/cyrotix-db}), then
# creates the databases from db/schema.sql and the user cyrotix/cyrotix the settings name.
set -e
here=$(cd "$(dirname "$0")" && pwd)
data=${CYROTIX_DATA:-/var/tmp/cyrotix-db}
if ! mariadb-admin --socket=/tmp/cyrotix.sock ping >/dev/null 2>&1; then
  if [ ! -d "$data/mysql" ]; then
    mkdir -p "$data" && chown mysql:mysql "$data"
    mariadb-install-db --defaults-file="$here/my.cnf" --datadir="$data" --user=mysql >/dev/null
  fi
  mariadbd --defaults-file="$here/my.cnf" --datadir="$data" --user=mysql >"$data.log" 2>&1 &
  for i in $(seq 60); do mariadb-admin --socket=/tmp/cyrotix.sock ping >/dev/null 2>&1 && break; sleep 1; done
fi
mariadb --socket=/tmp/cyrotix.sock -uroot < "$here/schema.sql"
mariadb --socket=/tmp/cyrotix.sock -uroot -e "CREATE USER IF NOT EXISTS 'cyrotix'@'localhost' IDENTIFIED BY 'cyrotix';
CREATE USER IF NOT EXISTS 'cyrotix'@'127.0.0.1' IDENTIFIED BY 'cyrotix';
GRANT ALL ON *.* TO 'cyrotix'@'localhost'; GRANT ALL ON *.* TO 'cyrotix'@'127.0.0.1';"
