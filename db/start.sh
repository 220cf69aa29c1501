#!/bin/bash
# Starts the MariaDB server (sql_mode=ORACLE) that stands in for Oracle, and creates + loads the
# database (db/schema.sql, then db/sample.sql) when it does not exist.  bash db/start.sh [--reset | --stop]
# Connection: the Xmlオラクル string of src/INI/CommDB.xml or $H0501MH_COMMDB (Server=..;Port=..;Database=..;User ID=..;Password=..).
# Data, socket and log in $H0501MH_DBDIR (default /tmp/h0501mh-mariadb).
set -u
export LC_ALL=C
ROOT=$(cd "$(dirname "$0")/.." && pwd)
DIR=${H0501MH_DBDIR:-/tmp/h0501mh-mariadb}
XML=${H0501MH_COMMDB:-$ROOT/src/INI/CommDB.xml}
SOCK=$DIR/mysqld.sock
HOST=127.0.0.1 PORT=3307 DB=h0501mh DBUSER=h0501mh DBPASS=h0501mh

CS=""
[ -f "$XML" ] && CS=$(tr -d '\r\n' < "$XML" | sed -n 's|.*<Xmlオラクル>\([^<]*\)</Xmlオラクル>.*|\1|p')
IFS=';' read -ra KV <<< "$CS"
for kv in "${KV[@]}"; do
    k=$(tr -d ' ' <<< "${kv%%=*}" | tr 'A-Z' 'a-z')
    v=$(sed 's/^ *//; s/ *$//' <<< "${kv#*=}")
    case $k in
        server|host) HOST=$v ;; port) PORT=$v ;; database) DB=$v ;;
        userid|uid|user) DBUSER=$v ;; password|pwd) DBPASS=$v ;;
    esac
done

answers() { timeout 2 bash -c "exec 3<>/dev/tcp/$HOST/$PORT && head -c 4 <&3" >/dev/null 2>&1; }
asroot() { mariadb --no-defaults --socket="$SOCK" -u root --default-character-set=utf8mb4 "$@"; }

if [ "${1:-}" = "--stop" ]; then
    PID=$(cat "$DIR/mysqld.pid" 2>/dev/null) || exit 0
    kill "$PID" 2>/dev/null
    for _ in $(seq 60); do kill -0 "$PID" 2>/dev/null || exit 0; sleep 1; done
    echo "db/start.sh: the server on port $PORT did not stop" >&2; exit 1
fi

if ! answers; then
    mkdir -p "$DIR"
    OPTS=(--no-defaults --datadir="$DIR/data" --user=root --lower-case-table-names=1)
    if [ ! -d "$DIR/data/mysql" ]; then
        mariadb-install-db "${OPTS[@]}" --skip-test-db --auth-root-authentication-method=socket >"$DIR/install.log" 2>&1 \
            || { cat "$DIR/install.log" >&2; echo "db/start.sh: mariadb-install-db failed" >&2; exit 1; }
    fi
    setsid mariadbd "${OPTS[@]}" --socket="$SOCK" --pid-file="$DIR/mysqld.pid" --log-error="$DIR/mysqld.log" \
        --bind-address="$HOST" --port="$PORT" --skip-name-resolve \
        --sql-mode=ORACLE --character-set-server=utf8mb4 --collation-server=utf8mb4_bin </dev/null >/dev/null 2>&1 &
    for _ in $(seq 120); do answers && break; sleep 0.5; done
    answers || { tail -20 "$DIR/mysqld.log" >&2; echo "db/start.sh: the server did not start on port $PORT" >&2; exit 1; }
fi

[ "${1:-}" = "--reset" ] && { asroot -e "DROP DATABASE IF EXISTS \`$DB\`" || exit 1; }
if [ -z "$(asroot -N -e "SHOW DATABASES LIKE '$DB'")" ]; then
    asroot <<SQL || { echo "db/start.sh: could not create database $DB" >&2; exit 1; }
CREATE DATABASE \`$DB\` CHARACTER SET utf8mb4 COLLATE utf8mb4_bin;
CREATE OR REPLACE USER '$DBUSER'@'%' IDENTIFIED BY '$DBPASS';
CREATE OR REPLACE USER '$DBUSER'@'localhost' IDENTIFIED BY '$DBPASS';
GRANT ALL ON \`$DB\`.* TO '$DBUSER'@'%';
GRANT ALL ON \`$DB\`.* TO '$DBUSER'@'localhost';
SQL
    for f in "$ROOT"/db/schema.sql "$ROOT"/db/sample.sql; do
        [ -f "$f" ] || continue
        asroot "$DB" < "$f" || { echo "db/start.sh: loading ${f#$ROOT/} failed" >&2; asroot -e "DROP DATABASE \`$DB\`"; exit 1; }
    done
fi
