#!/usr/bin/env bash
# Starts a private MariaDB server for the User Profile component on 127.0.0.1:3307 with its own
# data folder and lower_case_table_names=1, then creates the database aduser from schema.sql and
# seed.sql and the account aduser/aduser. Does nothing when the server already answers.
set -eu
here=$(cd "$(dirname "$0")" && pwd)
port=3307
data=/tmp/aduser-mariadb
sock=$data/mariadb.sock
me=$(id -un)
if mariadb-admin --protocol=tcp -h127.0.0.1 -P"$port" -uaduser -paduser ping >/dev/null 2>&1; then
  exit 0
fi
if [ ! -d "$data/mysql" ]; then
  mkdir -p "$data"
  mariadb-install-db --no-defaults --user="$me" --datadir="$data" --lower-case-table-names=1 --skip-test-db >"$data/install.log" 2>&1
fi
mariadbd --no-defaults --user="$me" --datadir="$data" --socket="$sock" --pid-file="$data/mariadb.pid" \
  --port="$port" --bind-address=127.0.0.1 --lower-case-table-names=1 >"$data/server.log" 2>&1 &
for _ in $(seq 60); do
  mariadb-admin --socket="$sock" -u"$me" ping >/dev/null 2>&1 && break
  sleep 1
done
if ! mariadb --socket="$sock" -u"$me" -e "use aduser" >/dev/null 2>&1; then
  {
    echo "create database aduser; use aduser;"
    cat "$here/schema.sql" "$here/seed.sql"
    echo "create user if not exists 'aduser'@'%' identified by 'aduser';"
    echo "grant all privileges on *.* to 'aduser'@'%';"
  } | mariadb --socket="$sock" -u"$me"
fi
mariadb-admin --protocol=tcp -h127.0.0.1 -P"$port" -uaduser -paduser ping >/dev/null
