#!/bin/bash
# Start script for the two programs.
#   ./run.sh dorberel | calralix   build if needed, prepare (database + run folder), start the program
#   ./run.sh prepare [dorberel|calralix]   only start MariaDB, load the schema, lay out the run folder(s)
#   ./run.sh build                         build both programs and the tests (same as ./build.sh)
# The database is MariaDB on 127.0.0.1:3306 with its data in .run/db (socket .run/db/mysqld.sock);
# a server already listening there is reused. Each program runs from .run/<name>, which holds the
# files the code opens under Windows names (C:\Drasara\...), as Mono takes such a path as one file name.
# The programs run in the Spanish culture (LANG=es_ES.UTF-8), the one their dates and numbers are written for.
set -euo pipefail
ROOT="$(cd "$(dirname "${BASH_SOURCE[0]}")" && pwd)"
RUN="$ROOT/.run"
DATA="$RUN/db"
SOCK="$DATA/mysqld.sock"
DBUSER=allsports
DBPASS=allsports

declare -A PROJ=([dorberel]=001_DORBEREL/src/DORBEREL.vbproj [calralix]=002_CALRALIX/src/CALRALIX.vbproj)
declare -A EXE=([dorberel]=001_DORBEREL/src/bin/Debug/net48/DORBEREL.exe [calralix]=002_CALRALIX/src/bin/Debug/net48/CALRALIX.exe)

root_sql() { mariadb --socket="$SOCK" -u root "$@"; }

db_up() { mariadb-admin --socket="$SOCK" -u root --connect-timeout=2 ping >/dev/null 2>&1; }

start_db() {
    mkdir -p "$DATA"
    if db_up; then return 0; fi
    if [ ! -d "$DATA/mysql" ]; then
        mariadb-install-db --datadir="$DATA" --user="$(id -un)" >"$RUN/db-install.log" 2>&1
    fi
    (setsid mariadbd --datadir="$DATA" --socket="$SOCK" --port=3306 --bind-address=127.0.0.1 --sql-mode=NO_ENGINE_SUBSTITUTION \
        --user="$(id -un)" >>"$RUN/db.log" 2>&1 </dev/null &)
    for _ in $(seq 1 60); do db_up && break; sleep 0.5; done
    db_up || { echo "MariaDB did not start; see $RUN/db.log" >&2; exit 1; }
}

load_schema() {
    local mark="$RUN/schema.loaded"
    # The programs were written for a MySQL without strict mode ('' into a number column is 0).
    root_sql -e "SET GLOBAL sql_mode = 'NO_ENGINE_SUBSTITUTION'"
    root_sql -e "CREATE DATABASE IF NOT EXISTS rallalin_allsports; CREATE DATABASE IF NOT EXISTS optaesp_allsports;
      CREATE USER IF NOT EXISTS '$DBUSER'@'localhost' IDENTIFIED BY '$DBPASS';
      CREATE USER IF NOT EXISTS '$DBUSER'@'%' IDENTIFIED BY '$DBPASS';
      GRANT ALL ON rallalin_allsports.* TO '$DBUSER'@'localhost', '$DBUSER'@'%';
      GRANT ALL ON optaesp_allsports.* TO '$DBUSER'@'localhost', '$DBUSER'@'%';"
    # The schema is re-loadable (IF NOT EXISTS / INSERT IGNORE): load it again when it changed.
    if [ ! -f "$mark" ] || [ "$ROOT/db/schema.sql" -nt "$mark" ]; then
        root_sql rallalin_allsports <"$ROOT/db/schema.sql"
        touch "$mark"
    fi
}

# Lays out .run/<name>: the shipped files under the exact names the code opens.
run_folder() {
    local dir="$RUN/$1"
    mkdir -p "$dir"
    cp "$ROOT/config/CFG_MYSQL_CONNECTION.Xml" "$dir/C:\\Drasara\\Config\\CFG_MYSQL_CONNECTION.Xml"
    cp "$ROOT/mail/prueba.docx" "$dir/c:\\kk\\prueba.docx"   # attachment of DORBEREL's test mail
    : >"$dir/\\\\filer.example\\elvitra\\Editorial\\2014-15\\Spain 2014-15\\All-time results\\All-time results.xlsx"   # empty stand-in of the share file that ARREGLOS Button5 copies
    if [ -d "$ROOT/templates" ]; then   # template files: templates/<file> goes to c:\Drasara\BasesDatos\<file>
        for f in "$ROOT"/templates/*; do
            [ -f "$f" ] && cp "$f" "$dir/c:\\Drasara\\BasesDatos\\$(basename "$f")"
        done
        # the help document frmCompeticiones_AYUDA loads (<Unidad_Servidor>\drasara\Config\...)
        cp "$ROOT/templates/TiposClasificaciones.rtf" "$dir/c:\\drasara\\Config\\TiposClasificaciones.rtf"
    fi
    return 0
}

prepare() {
    start_db
    load_schema
    "$ROOT/mail/setup.sh"   # local SMTP server for DORBEREL's mail jobs
    if [ $# -gt 0 ]; then run_folder "$1"; else run_folder dorberel; run_folder calralix; fi
}

build_if_needed() {
    local exe="$ROOT/${EXE[$1]}" src
    src="$(dirname "$ROOT/${PROJ[$1]}")"
    if [ ! -f "$exe" ] || [ -n "$(find "$src" "$ROOT/stubs" \( -name bin -o -name obj \) -prune -o -newer "$exe" -type f -print 2>/dev/null | head -1)" ]; then
        dotnet build "$ROOT/${PROJ[$1]}" -nologo -v q
    fi
}

case "${1:-}" in
    prepare) shift; prepare "$@" ;;
    build) exec "$ROOT/build.sh" ;;
    dorberel|calralix)
        build_if_needed "$1"
        prepare "$1"
        cd "$RUN/$1"
        export LANG=es_ES.UTF-8; unset LC_ALL   # the culture the code reads and writes (dd-mm-yyyy, 1,5)
        if [ -n "${DISPLAY:-}" ]; then exec mono "$ROOT/${EXE[$1]}"
        else exec xvfb-run -a mono "$ROOT/${EXE[$1]}"; fi ;;
    *) echo "usage: $0 dorberel|calralix|prepare [dorberel|calralix]|build" >&2; exit 2 ;;
esac
