#!/bin/bash
# Installs what is missing, starts MariaDB and Firebird when they are not running, gives MySQL's root
# and Firebird's SYSDBA the passwords that mod_con uses, and loads the schema and the Microsip
# stand-in. With "reset", config_conta and the stand-in databases are made anew.
set -e
ROOT=$(cd "$(dirname "$0")/.." && pwd)
MYPASS=YOUR_MYSQL_PASSWORD
export FBPASS=YOUR_FIREBIRD_PASSWORD

if ! command -v mono >/dev/null || ! command -v mysqld >/dev/null || ! command -v isql-fb >/dev/null || ! command -v Xvfb >/dev/null; then
  apt-get update -q
  DEBIAN_FRONTEND=noninteractive apt-get install -y -q mono-complete mariadb-server firebird3.0-server xvfb
fi

wait_for() { i=0; until eval "$1" >/dev/null 2>&1; do eval "$3"; i=$((i+1)); [ $i -gt 60 ] && { echo "$2 did not start"; exit 1; }; sleep 1; done; }

if ! mysqladmin ping >/dev/null 2>&1; then
  mkdir -p /run/mysqld && chown mysql:mysql /run/mysqld
  # mysqld_safe gives up while a server that was just killed still locks the data files: start it until it answers.
  wait_for "mysqladmin ping" MariaDB "pgrep -x mysqld_safe >/dev/null || { setsid mysqld_safe >/dev/null 2>&1 < /dev/null & }"
fi
mysql -e "ALTER USER root@localhost IDENTIFIED VIA mysql_native_password USING PASSWORD('$MYPASS') OR unix_socket"
[ "$1" = reset ] && mysql -e "DROP DATABASE IF EXISTS config_conta"
mysql < "$ROOT/db/config_conta.sql"

if ! (exec 3<>/dev/tcp/127.0.0.1/3050) 2>/dev/null; then
  setsid su -s /bin/sh firebird -c /usr/sbin/firebird >/dev/null 2>&1 < /dev/null &
  wait_for "(exec 3<>/dev/tcp/127.0.0.1/3050)" Firebird
fi
PWFILE=/etc/firebird/3.0/SYSDBA.password
. "$PWFILE"
if [ "$ISC_PASSWORD" != "$FBPASS" ]; then
  PROBE=/var/lib/firebird/3.0/data/probe.fdb
  rm -f "$PROBE"
  printf "create database 'localhost:%s' user 'SYSDBA' password '%s';\nalter user sysdba password '%s';\ncommit;\ndrop database;\n" \
    "$PROBE" "$ISC_PASSWORD" "$FBPASS" | isql-fb -q -b
  sed -i "s/^ISC_PASSWORD=.*/ISC_PASSWORD=\"$FBPASS\"/" "$PWFILE"
fi

sh "$ROOT/stubs/microsip/microsip.sh" "$1"
