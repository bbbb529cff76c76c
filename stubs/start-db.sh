#!/usr/bin/env bash
# 代替データベース: ORCA サーバーの代わりに、使い捨ての PostgreSQL クラスタを 127.0.0.1 で起動し、
# stubs/orca.sql を読み込みます。データベースとユーザーは orca、パスワードは ORCA_DB_PASSWORD。
# 接続値: 127.0.0.1 / ポート ORCA_DB_PORT (既定 55432) / orca / orca / orca
set -e
PORT=${ORCA_DB_PORT:-55432}
PASSWORD=${ORCA_DB_PASSWORD:-orca}
DIR=${ORCA_DB_DIR:-/tmp/orca-standin-db}
PGBIN=$(ls -d /usr/lib/postgresql/*/bin | sort -V | tail -1)
SQL=$(cd "$(dirname "$0")" && pwd)/orca.sql

as_owner() { if [ "$(id -u)" = 0 ]; then su postgres -s /bin/sh -c "$1"; else sh -c "$1"; fi; }

[ -f "$DIR/postmaster.pid" ] && as_owner "'$PGBIN/pg_ctl' -D '$DIR' -m fast stop" >/dev/null 2>&1 || true
rm -rf "$DIR"
mkdir -p "$DIR"
[ "$(id -u)" = 0 ] && chown postgres "$DIR"
echo "$PASSWORD" > "$DIR.pw"
[ "$(id -u)" = 0 ] && chown postgres "$DIR.pw"
as_owner "'$PGBIN/initdb' -D '$DIR' -U postgres --pwfile='$DIR.pw' --auth=scram-sha-256 -E UTF8 --locale=C.UTF-8" >/dev/null
rm -f "$DIR.pw"
as_owner "'$PGBIN/pg_ctl' -D '$DIR' -l '$DIR/server.log' -o '-p $PORT -k /tmp -c listen_addresses=127.0.0.1' -w start" >/dev/null

export PGPASSWORD=$PASSWORD
psql -q -h 127.0.0.1 -p "$PORT" -U postgres -d postgres -v ON_ERROR_STOP=1 \
  -c "CREATE USER orca PASSWORD '$PASSWORD'" -c "CREATE DATABASE orca OWNER orca ENCODING 'UTF8'"
psql -q -h 127.0.0.1 -p "$PORT" -U orca -d orca -v ON_ERROR_STOP=1 -f "$SQL"
echo "ORCA stand-in database: 127.0.0.1:$PORT database orca user orca"
