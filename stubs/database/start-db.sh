#!/bin/bash
# Stand-in for the store's SQL Server database: MariaDB on this machine.
# Run as root. Starts MariaDB when it is not running (old_mode=NO_NULL_COLLATION_IDS, which the
# MySql.Data 6.9 connector needs), creates the user that app.config names and, when database `nop`
# is missing, creates it from the DAL's schema script, the program's QuaneRex tables script and the
# sample store in this folder. ./start-db.sh NAME does the same for database NAME.
# Idempotent and quiet; prints only errors.
set -e
here=$(cd "$(dirname "$0")" && pwd)
root=$(cd "$here/../.." && pwd)
db=${1:-nop}   # the database to make sure of: nop, or the one named on the command line
dbuser=quanerex
dbpass=quanerex
sql() { mariadb --protocol=socket -uroot "$@"; }
running() { mariadb-admin --protocol=socket -uroot ping >/dev/null 2>&1; }

if ! running; then
  if [ ! -d /var/lib/mysql/mysql ]; then
    mariadb-install-db --user=mysql --datadir=/var/lib/mysql >/dev/null 2>&1
  fi
  mkdir -p /run/mysqld && chown mysql:mysql /run/mysqld
  setsid mysqld_safe --user=mysql --old-mode=UTF8_IS_UTF8MB3,NO_NULL_COLLATION_IDS --max-allowed-packet=64M \
    </dev/null >/dev/null 2>&1 &
  for i in $(seq 60); do running && break; sleep 1; done
  running || { echo "start-db: MariaDB did not start" >&2; exit 1; }
fi
# Also when the server was already running without it.
sql -e "SET GLOBAL old_mode='UTF8_IS_UTF8MB3,NO_NULL_COLLATION_IDS'; SET GLOBAL max_allowed_packet=67108864;"

sql <<SQL
CREATE USER IF NOT EXISTS '$dbuser'@'localhost' IDENTIFIED BY '$dbpass';
CREATE USER IF NOT EXISTS '$dbuser'@'127.0.0.1' IDENTIFIED BY '$dbpass';
GRANT ALL PRIVILEGES ON \`$db\`.* TO '$dbuser'@'localhost';
GRANT ALL PRIVILEGES ON \`$db\`.* TO '$dbuser'@'127.0.0.1';
SQL

if [ -z "$(sql -N -e "SHOW DATABASES LIKE '$db'")" ]; then
  sql -e "CREATE DATABASE \`$db\` CHARACTER SET utf8mb4 COLLATE utf8mb4_general_ci"
  if ! { sql "$db" < "$root/QuaneRexDAL/src/db/nop-schema.sql" &&
         sql "$db" < "$root/quaneRex/src/QuaneRexAttributeTables.txt" &&
         sql "$db" < "$here/sample-store.sql"; }; then
    sql -e "DROP DATABASE \`$db\`"
    echo "start-db: creating database $db failed" >&2
    exit 1
  fi
fi
