#!/bin/sh
# Makes MariaDB ready for the ADODB stand-in, on Debian, run as root:
#   sh stubs/mariadb-odbc.sh
# It installs nothing: mariadb-server, unixodbc and odbc-mariadb must be installed first
# (apt-get install -y mariadb-server unixodbc odbc-mariadb). It then
#  - registers the MariaDB ODBC driver in /etc/odbcinst.ini under the driver name that the
#    program's MySQL connection string names, "MySQL ODBC 3.51 Driver";
#  - starts MariaDB if it is not answering, and waits until it does;
#  - creates the database flowtest and the user flow (password flow) with all rights on it,
#    reachable over TCP on 127.0.0.1 (SERVER=127.0.0.1;UID=flow;PWD=flow).
# Running it again changes nothing.
set -e

DRIVER_NAME="MySQL ODBC 3.51 Driver"
LIB=$(dpkg -L odbc-mariadb | grep '/libmaodbc\.so$' | head -n 1)
if [ -z "$LIB" ]; then
    echo "odbc-mariadb is not installed" >&2
    exit 1
fi

touch /etc/odbcinst.ini
if ! grep -qF "[$DRIVER_NAME]" /etc/odbcinst.ini; then
    printf '\n[%s]\nDescription=MariaDB Connector/ODBC, under the MySQL driver name\nDriver=%s\n' \
        "$DRIVER_NAME" "$LIB" >> /etc/odbcinst.ini
fi

if ! mariadb-admin ping >/dev/null 2>&1; then
    service mariadb start >/dev/null 2>&1 || (mysqld_safe >/dev/null 2>&1 &)
    i=0
    until mariadb-admin ping >/dev/null 2>&1; do
        i=$((i + 1))
        if [ "$i" -ge 60 ]; then
            echo "MariaDB did not start" >&2
            exit 1
        fi
        sleep 1
    done
fi

mariadb -u root <<'SQL'
CREATE DATABASE IF NOT EXISTS flowtest;
CREATE USER IF NOT EXISTS 'flow'@'127.0.0.1' IDENTIFIED BY 'flow';
CREATE USER IF NOT EXISTS 'flow'@'localhost' IDENTIFIED BY 'flow';
GRANT ALL PRIVILEGES ON flowtest.* TO 'flow'@'127.0.0.1';
GRANT ALL PRIVILEGES ON flowtest.* TO 'flow'@'localhost';
FLUSH PRIVILEGES;
SQL
echo "MariaDB ready: driver \"$DRIVER_NAME\" -> $LIB, database flowtest, user flow"
