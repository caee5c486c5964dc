#!/bin/sh
# Microsip stand-in: creates, on the running Firebird server, the system database CONFIG.FDB and the
# sample company databases ALFA and BETA, registers the Windows paths CobrosGo opens as Firebird
# aliases, and registers the sample companies in config_conta. Usage: microsip.sh [reset]
set -e
HERE=$(cd "$(dirname "$0")" && pwd)
DATA=/var/lib/firebird/3.0/data/microsip
CONF=/etc/firebird/3.0/databases.conf
mkdir -p "$DATA" && chown firebird:firebird "$DATA"

sed -i '/^# cobrosgo-begin/,/^# cobrosgo-end/d' "$CONF"
{
  echo "# cobrosgo-begin"
  echo "C:/Microsip datos/System/CONFIG.FDB = $DATA/CONFIG.FDB"
  for b in ALFA BETA; do
    echo "C:/Microsip datos/$b.FDB = $DATA/$b.FDB"
  done
  echo "# cobrosgo-end"
} >> "$CONF"

create() { # database file, scripts
  db=$1; shift
  [ "$RESET" = reset ] && rm -f "$DATA/$db"
  [ -f "$DATA/$db" ] && return 0
  { echo "create database 'localhost:$DATA/$db' user 'SYSDBA' password '$FBPASS';"
    for s in "$@"; do cat "$HERE/$s"; done; } | isql-fb -q -b
}
RESET=$1
create CONFIG.FDB config.sql
create ALFA.FDB empresa.sql ALFA.sql
create BETA.FDB empresa.sql BETA.sql
mysql < "$HERE/empresas.sql"
