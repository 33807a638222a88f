#!/usr/bin/env bash
# One-time database setup (as root, MariaDB installed): the server settings that Connector/NET 6.9
# needs, then the program's database and the tests' database, each with its user and the schema.
set -e
cd "$(dirname "$0")"
printf '[mysqld]\nold_mode=UTF8_IS_UTF8MB3,NO_NULL_COLLATION_IDS\ninit_connect="SET SESSION sql_notes=0"\n' \
  > /etc/mysql/mariadb.conf.d/60-intrasell.cnf
service mariadb restart
for db in intrasell intrasell_test; do
  mariadb -e "CREATE DATABASE IF NOT EXISTS $db CHARACTER SET utf8mb4;
    CREATE USER IF NOT EXISTS 'intrasell'@'localhost' IDENTIFIED BY 'intrasell';
    GRANT ALL ON $db.* TO 'intrasell'@'localhost';"
  mariadb "$db" < src/schema.sql
done
