#!/usr/bin/env bash
# Installs MariaDB from Debian's packages where it is missing, starts it on 127.0.0.1:3306, and
# creates the program's database music (and music_test for the tests), its user and the table.
set -e
cd "$(dirname "$0")"
if ! command -v mariadbd >/dev/null; then
    apt-get update
    DEBIAN_FRONTEND=noninteractive apt-get install -y --no-install-recommends mariadb-server
fi
if ! mysqladmin ping --silent >/dev/null 2>&1; then
    mkdir -p /run/mysqld && chown mysql:mysql /run/mysqld
    mysqld_safe --bind-address=127.0.0.1 --port=3306 >/dev/null 2>&1 &
    for i in $(seq 30); do mysqladmin ping --silent >/dev/null 2>&1 && break; sleep 1; done
fi
for db in music music_test; do
    mysql -e "CREATE DATABASE IF NOT EXISTS $db"
    mysql "$db" < src/musicdb.sql
    for host in 127.0.0.1 localhost; do
        mysql -e "CREATE USER IF NOT EXISTS 'dbuser'@'$host' IDENTIFIED BY 'YOUR_PASSWORD'; GRANT ALL ON $db.* TO 'dbuser'@'$host'"
    done
done
