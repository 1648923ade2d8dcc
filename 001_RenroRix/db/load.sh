#!/bin/bash
# Loads the databases' schema and seed rows into MariaDB (root over the unix socket), in order:
# bdseg.sql, bdpol.sql, bdope.sql, each only if present. Each file drops and recreates its
# databases, so loading resets them. Stops with a non-zero status on the first SQL error.
set -e
DIR="$(cd "$(dirname "${BASH_SOURCE[0]}")" && pwd)"
for f in bdseg.sql bdpol.sql bdope.sql; do
    if [ -f "$DIR/$f" ]; then
        mysql --protocol=socket -uroot --default-character-set=utf8mb4 < "$DIR/$f" || {
            echo "load.sh: error al cargar $f" >&2
            exit 1
        }
    fi
done
