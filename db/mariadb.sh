#!/usr/bin/env bash
# AdmBen's own MariaDB on 127.0.0.1 (port 3307, data folder ADMBEN_DB_DIR, default /tmp/admben-db).
# Usage:  db/mariadb.sh start       start it if not running, (re)create database admben + user admben/admben,
#                                   load db/schema*.sql (the database is dropped and made anew)
#         db/mariadb.sh load FILE   load an SQL file into admben
#         db/mariadb.sh stop        stop the server this script started
set -e
DIR="${ADMBEN_DB_DIR:-/tmp/admben-db}"
PORT="${ADMBEN_DB_PORT:-3307}"
DBDIR="$(cd "$(dirname "$0")" && pwd)"
SOCK="$DIR/mariadbd.sock"
CNF="$DIR/my.cnf"

vivo() { mariadb-admin --no-defaults --protocol=tcp -h127.0.0.1 -P"$PORT" -uadmben -padmben ping >/dev/null 2>&1; }
sql_admben() { mariadb --no-defaults --default-character-set=utf8mb4 --protocol=tcp -h127.0.0.1 -P"$PORT" -uadmben -padmben "$@"; }
sql_root() { mariadb --no-defaults --protocol=socket -S "$SOCK" -u"$(id -un)" "$@"; }
vivo_root() { mariadb-admin --no-defaults --protocol=socket -S "$SOCK" -u"$(id -un)" ping >/dev/null 2>&1; }

inicia() {
    mkdir -p "$DIR"
    # lower_case_table_names must be set before the data folder is made
    cat > "$CNF" <<EOF
[mysqld]
user=$(id -un)
datadir=$DIR/data
socket=$SOCK
pid-file=$DIR/mariadbd.pid
log-error=$DIR/mariadbd.log
bind-address=127.0.0.1
port=$PORT
lower_case_table_names=1
sql_mode=STRICT_TRANS_TABLES,NO_BACKSLASH_ESCAPES,NO_ENGINE_SUBSTITUTION
character-set-server=utf8mb4
collation-server=utf8mb4_general_ci
skip-log-bin
EOF
    if [ ! -d "$DIR/data/mysql" ]; then
        rm -rf "$DIR/data"
        mariadb-install-db --defaults-file="$CNF" --skip-test-db >"$DIR/install.log" 2>&1 ||
            { cat "$DIR/install.log" >&2; exit 1; }
    fi
    setsid mariadbd --defaults-file="$CNF" >/dev/null 2>&1 &
    for _ in $(seq 60); do vivo_root && break; sleep 1; done
    vivo_root || { tail -20 "$DIR/mariadbd.log" >&2; exit 1; }
}

usuarios() {
    sql_root <<EOF
CREATE USER IF NOT EXISTS 'admben'@'127.0.0.1' IDENTIFIED BY 'admben';
CREATE USER IF NOT EXISTS 'admben'@'localhost' IDENTIFIED BY 'admben';
GRANT ALL ON admben.* TO 'admben'@'127.0.0.1';
GRANT ALL ON admben.* TO 'admben'@'localhost';
EOF
}

case "$1" in
start)
    if ! vivo; then
        if ! vivo_root; then
            if mariadb-admin --no-defaults --protocol=tcp -h127.0.0.1 -P"$PORT" ping >/dev/null 2>&1; then
                echo "port $PORT is taken by another server" >&2; exit 1
            fi
            inicia
        fi
        usuarios
        vivo || { echo "MariaDB on 127.0.0.1:$PORT does not accept admben/admben" >&2; exit 1; }
    fi
    sql_admben -e "DROP DATABASE IF EXISTS admben; CREATE DATABASE admben CHARACTER SET utf8mb4 COLLATE utf8mb4_general_ci"
    for f in "$DBDIR"/schema*.sql; do
        [ -f "$f" ] && sql_admben admben < "$f"
    done
    echo "MariaDB ready on 127.0.0.1:$PORT, database admben"
    ;;
load)
    [ -f "$2" ] || { echo "usage: $0 load FILE.sql" >&2; exit 2; }
    sql_admben admben < "$2"
    ;;
stop)
    if [ -f "$DIR/mariadbd.pid" ]; then
        kill "$(cat "$DIR/mariadbd.pid")" 2>/dev/null || true
        for _ in $(seq 30); do [ -f "$DIR/mariadbd.pid" ] || break; sleep 1; done
    fi
    ;;
*)
    echo "usage: $0 start | load FILE.sql | stop" >&2; exit 2
    ;;
esac
