#!/bin/bash
# Lays the files the program expects before its first start (what its installer laid): the data
# folder <CommonApplicationData>/ZalvoNia with Backup/, the settings database ZalvoNia.db, the
# primary database ZalvoNiaData.mdb and the work database _ZalvoNiaTMP.bin, all SQLite files built
# with sqlite3 from ZalvoNia/src/Database/*.sql. Files that already exist are left alone.
# Usage: ./install.sh [folder]   folder = CommonApplicationData, /usr/share under Mono (needs root);
#                                tests pass a temporary folder.
set -e
SQL_DIR="$(cd "$(dirname "$0")" && pwd)/ZalvoNia/src/Database"
DATA_DIR="${1:-/usr/share}/ZalvoNia"
command -v sqlite3 >/dev/null || { echo "install.sh: sqlite3 is needed (apt-get install sqlite3)" >&2; exit 1; }

# The program writes here as whichever user runs it (databases, journals, backups, shelf files).
for dir in "$DATA_DIR" "$DATA_DIR/Backup"; do
    [ -d "$dir" ] || { mkdir -p "$dir"; chmod a+rwx "$dir"; }
done

# lay <file> <sql or nothing>: builds the database beside its name, then moves it into place.
lay() {
    local target="$DATA_DIR/$1"
    [ -e "$target" ] && { echo "kept    $target"; return; }
    rm -f "$target.new"
    if [ -n "$2" ]; then
        sqlite3 -bail "$target.new" < "$SQL_DIR/$2"
    else
        sqlite3 "$target.new" "VACUUM;"   # a valid empty database
    fi
    chmod a+rw "$target.new"
    mv "$target.new" "$target"
    echo "created $target"
}
lay ZalvoNia.db Settings.sql
lay ZalvoNiaData.mdb Primary.sql
lay _ZalvoNiaTMP.bin
