#!/bin/bash
# Starts MariaDB on localhost when it is not running (lower_case_table_names=1, a lenient sql_mode),
# sets root's password to the one in the program's connection strings, and loads db/ afresh:
# db/mysql/*.sql into database mysql, db/carpet/*.sql into a new database carpet
# (with KEEP_DB set, an existing database carpet is kept as it is).
set -e
cd "$(dirname "$0")/.."
PW=YOUR_DB_PASSWORD
cat > /etc/mysql/mariadb.conf.d/90-torvavik.cnf <<'CNF'
[mysqld]
lower_case_table_names=1
sql_mode=''
bind-address=127.0.0.1
CNF
ping() { mysqladmin -uroot -p$PW ping >/dev/null 2>&1 || mysqladmin -uroot ping >/dev/null 2>&1; }
q() { mysql -uroot -p$PW -N -e "$1" 2>/dev/null || mysql -uroot -N -e "$1" 2>/dev/null; }
# A server that runs without lower_case_table_names (one the package started) is stopped and made anew.
if ping && [ "$(q 'select @@lower_case_table_names')" != "1" ]; then
  mysqladmin -uroot -p$PW shutdown 2>/dev/null || mysqladmin -uroot shutdown
  for i in $(seq 30); do ping || break; sleep 1; done
  rm -f /var/lib/mysql/.torvavik
fi
if ! ping; then
  mkdir -p /run/mysqld && chown mysql:mysql /run/mysqld
  # lower_case_table_names can only be set on a data directory made with it.
  if [ ! -f /var/lib/mysql/.torvavik ]; then
    rm -rf /var/lib/mysql/* && mariadb-install-db --user=mysql --datadir=/var/lib/mysql >/dev/null
    touch /var/lib/mysql/.torvavik
  fi
  (mariadbd-safe --user=mysql >/dev/null 2>&1 &)
  for i in $(seq 60); do ping && break; sleep 1; done
fi
if mysql -uroot -e "select 1" >/dev/null 2>&1; then
  mysql -uroot -e "ALTER USER 'root'@'localhost' IDENTIFIED VIA mysql_native_password USING PASSWORD('$PW'); FLUSH PRIVILEGES;"
fi
M="mysql -uroot -p$PW"
if [ -n "$KEEP_DB" ] && $M -e "use carpet" >/dev/null 2>&1; then echo "db: kept"; exit 0; fi
for f in db/mysql/*.sql; do [ -f "$f" ] && $M mysql < "$f"; done
$M -e "DROP DATABASE IF EXISTS carpet; CREATE DATABASE carpet CHARACTER SET utf8mb4;"
for f in db/carpet/*.sql; do [ -f "$f" ] && $M carpet < "$f"; done
echo "db: loaded"
