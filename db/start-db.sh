#!/usr/bin/env bash
# Starts Debian's MariaDB on this machine when it isn't running, with table names case-insensitive
# (the code spells one table in several cases) and without strict mode (the code writes blank
# text boxes into number columns, which the server then takes as 0), gives root the password the program's connection
# strings name, and loads the program's schema (db/schema.sql, which creates only what is missing).
# With DB_DIR set, a separate server keeps its data, socket and log in that folder.
set -e
here=$(cd "$(dirname "$0")" && pwd)
if [ -n "$DB_DIR" ]; then
  datadir=$DB_DIR/data sock=$DB_DIR/mysqld.sock pid=$DB_DIR/mysqld.pid log=$DB_DIR/mysqld.log user=root
else
  datadir=/var/lib/mysql sock=/run/mysqld/mysqld.sock pid=/run/mysqld/mysqld.pid log=/tmp/mysqld.log user=mysql
fi
db="mariadb --protocol=socket --socket=$sock -uroot"
if ! $db -e 'select 1' >/dev/null 2>&1; then
  mkdir -p "$(dirname "$sock")" "$datadir" && chown "$user" "$(dirname "$sock")" "$datadir"
  [ -d "$datadir/mysql" ] || mariadb-install-db --user="$user" --datadir="$datadir" >/dev/null
  mariadbd --user="$user" --datadir="$datadir" --socket="$sock" --pid-file="$pid" --bind-address=127.0.0.1 \
    --port=3306 --lower_case_table_names=1 --sql-mode=NO_ENGINE_SUBSTITUTION >"$log" 2>&1 &
  for i in $(seq 60); do $db -e 'select 1' >/dev/null 2>&1 && break; sleep 0.5; done
fi
$db -e "ALTER USER root@localhost IDENTIFIED VIA mysql_native_password USING PASSWORD('YOUR_DB_PASSWORD') OR unix_socket"
$db < "$here/schema.sql"
