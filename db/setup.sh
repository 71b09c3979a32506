#!/usr/bin/env bash
# Starts MariaDB on 127.0.0.1:3308 (data in out/db of this clone) if nothing answers there yet,
# then loads db/schema.sql (idempotent). Used by .ci/run and start.sh. Reset: stop the server, rm -rf out/db.
set -euo pipefail
ROOT="$(cd "$(dirname "${BASH_SOURCE[0]}")/.." && pwd)"
DBDIR="${GARNOLIX_DB_DIR:-$ROOT/out/db}"
SOCK=/tmp/garnolix-mysqld.sock
ME="$(id -un)"

ping_db() { mariadb-admin --protocol=tcp -h127.0.0.1 -P3308 -uping ping >/dev/null 2>&1; }

if ! ping_db; then
    mkdir -p "$DBDIR"
    cat > "$DBDIR/my.cnf" <<EOF
[mysqld]
datadir=$DBDIR/data
socket=$SOCK
port=3308
bind-address=127.0.0.1
lower_case_table_names=1
user=$ME
pid-file=$DBDIR/mariadbd.pid
log-error=$DBDIR/mariadbd.err
EOF
    if [ ! -d "$DBDIR/data/mysql" ]; then
        mariadb-install-db --defaults-file="$DBDIR/my.cnf" --user="$ME" >"$DBDIR/install.log" 2>&1 \
            || { cat "$DBDIR/install.log"; exit 1; }
    fi
    setsid mariadbd --defaults-file="$DBDIR/my.cnf" </dev/null >/dev/null 2>&1 &
    for _ in $(seq 1 60); do ping_db && break; sleep 1; done
    ping_db || { echo "MariaDB did not start on 127.0.0.1:3308"; tail -n 30 "$DBDIR/mariadbd.err"; exit 1; }
fi

# Load the schema: as the OS user over this setup's socket (first time), else as the program's account.
if mariadb --socket="$SOCK" -u"$ME" -e 'SELECT 1' >/dev/null 2>&1; then
    mariadb --socket="$SOCK" -u"$ME" < "$ROOT/db/schema.sql"
else
    mariadb --protocol=tcp -h127.0.0.1 -P3308 -uYOUR_DB_USER -pYOUR_DB_PASSWORD < "$ROOT/db/schema.sql"
fi
echo "MariaDB ready on 127.0.0.1:3308 (schema loaded)"
