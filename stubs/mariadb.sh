#!/bin/sh
# Starts MariaDB (Debian mariadb-server, already installed) for the SQL Server stand-in
# (stubs/SqlServer) and waits until it accepts connections. Installs nothing; does nothing
# if MariaDB is already running with these settings. Run as root.
# Settings: lower_case_table_names=1 and a non-strict sql_mode, so names and implicit
# conversions behave as SQL Server's do; backslashes are plain characters and CHAR columns come
# back padded, as in SQL Server. The stand-in connects as root over the unix socket.
set -e

CNF=/etc/mysql/mariadb.conf.d/90-sqlserver-standin.cnf
DATOS=/var/lib/mysql
MARCA=$DATOS/.lower_case_table_names_1

activo() { mariadb-admin --protocol=socket -uroot ping >/dev/null 2>&1; }

CONF='[mysqld]
lower_case_table_names = 1
sql_mode = NO_ENGINE_SUBSTITUTION,NO_BACKSLASH_ESCAPES,PAD_CHAR_TO_FULL_LENGTH
character-set-server = utf8mb4
collation-server = utf8mb4_general_ci'
CAMBIO=0
if [ "$(cat "$CNF" 2>/dev/null)" != "$CONF" ]; then
    printf '%s\n' "$CONF" > "$CNF"
    CAMBIO=1
fi

if activo; then
    if [ $CAMBIO = 0 ] && [ -f "$MARCA" ]; then
        exit 0
    fi
    mariadb-admin -uroot shutdown
    while activo; do sleep 1; done
fi

# lower_case_table_names must be in force when the data dir is initialised: an existing data dir
# without the mark is initialised again (it holds only what apt's install put there).
if [ ! -f "$MARCA" ]; then
    rm -rf "${DATOS:?}"/* "$DATOS"/.[!.]* 2>/dev/null || true
    mkdir -p "$DATOS"
    chown mysql:mysql "$DATOS"
    mariadb-install-db --user=mysql --datadir="$DATOS" >/tmp/mariadb-install-db.log 2>&1
    touch "$MARCA"
fi

mkdir -p /run/mysqld
chown mysql:mysql /run/mysqld
nohup mysqld_safe >/tmp/mysqld_safe.log 2>&1 &

i=0
until activo; do
    i=$((i + 1))
    if [ $i -gt 60 ]; then
        echo "MariaDB no arrancó (ver /tmp/mysqld_safe.log y /var/log/mysql/)" >&2
        exit 1
    fi
    sleep 1
done
