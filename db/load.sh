#!/bin/sh
# Sets up MariaDB for the program (run as root): server settings, the 'stat' login, the schema,
# the month procedures, the setup rows, and the monthly/yearly tables of units 01 and 02 for
# every month of last year and this year.
set -e
D=$(cd "$(dirname "$0")" && pwd)
SQL="mysql --default-character-set=utf8mb4"

cp "$D/server.cnf" /etc/mysql/mariadb.conf.d/99-stat.cnf
if ! mysqladmin ping >/dev/null 2>&1; then
  service mariadb start || (mysqld_safe >/dev/null 2>&1 &)
elif [ "$($SQL -N -e 'SELECT @@lower_case_table_names')" != 1 ]; then
  service mariadb restart
fi
for i in $(seq 60); do mysqladmin ping >/dev/null 2>&1 && break; sleep 1; done
[ "$($SQL -N -e 'SELECT @@lower_case_table_names')" = 1 ]

$SQL < "$D/users.sql"
$SQL < "$D/schema.sql"
$SQL < "$D/month.sql"
$SQL < "$D/seed.sql"

Y=$(date +%Y)
for y in $((Y - 1)) $Y; do
  for m in 01 02 03 04 05 06 07 08 09 10 11 12; do
    echo "CALL cs2002.add_month('01', '$y$m'); CALL cs2002.add_month('02', '$y$m');"
  done
done | $SQL
