#!/bin/bash
# Starts the program on this machine: MariaDB, the program's database and its database user,
# the schema (src/Database/schema.sql, into an empty database), the server data file
# Center/eLoad.ini beside the program when it is missing, then the program under Xvfb.
#
#   ./start.sh            writes the server data file itself when it is missing
#   ./start.sh --confrut  leaves it missing, so the program asks for it (Datos del Servidor)
#
# Environment (defaults in brackets):
#   HOTEL_DBASE [DORDABEX_HOTL], HOTEL_DBNUM [1]  database name and number; the database is both
#                                                 joined, DORDABEX_HOTL1 (used while there is no
#                                                 server data file; later the file's are used)
#   HOTEL_DBUSER [dordabex]                       the program's database user
#   HOTEL_ADMINPASS [made up]                     password of the first program user ADMIN
#   HOTEL_DBPASS [made up]                        its password, set when the file is written (made
#                                                 up and printed when not given); with an existing
#                                                 file, only used to create a missing user
# Run it as root (MariaDB's root logs in through the socket). Build the program first.
set -euo pipefail
cd "$(dirname "$0")"
# The program's language and formats: dates dd/MM/yyyy, decimal comma.
export LANG=es_VE.UTF-8

PROGRAMA=src/bin/Debug/net48
EXE=$PROGRAMA/Hotel.exe
DATOS=$PROGRAMA/Center/eLoad.ini
CONFRUT=0
[ "${1:-}" = "--confrut" ] && CONFRUT=1

if [ ! -f "$EXE" ]; then
    echo "No está $EXE: compile antes el programa (dotnet build src/Hotel.vbproj)." >&2
    exit 1
fi

# The program's SQL writes some table names in capitals (FIJOS, VENTAS, Lotes...), and puts ''
# into number and date columns as the older MySQL it was written for took without complaint.
printf '[mysqld]\nlower_case_table_names=1\nsql_mode=NO_ENGINE_SUBSTITUTION\n' > /etc/mysql/mariadb.conf.d/60-hotel.cnf
service mariadb start >/dev/null
if [ "$(mysql -N -e 'SELECT @@lower_case_table_names, @@sql_mode')" != "$(printf '1\tNO_ENGINE_SUBSTITUTION')" ]; then
    service mariadb restart >/dev/null
fi

USUARIO=${HOTEL_DBUSER:-dordabex}
CLAVE=${HOTEL_DBPASS:-}
NOMBRE=${HOTEL_DBASE:-DORDABEX_HOTL}
NUMERO=${HOTEL_DBNUM:-1}
# A made-up password of the length given.
inventada() { head -c 18 /dev/urandom | base64 | tr -dc 'A-Za-z0-9' | head -c "$1"; }
if [ -f "$DATOS" ]; then
    # Database of the company in use: the last block marked PREF=1, else the first block.
    BASE=$(awk -F= '
        /^\[EMP\]/ { n++ }
        /^.DBASE=/ { b[n] = substr($0, index($0, "=") + 1) }
        /^.PATH4=/ { p[n] = substr($0, index($0, "=") + 1) }
        /^.PREF=/  { if ($2 + 0 == 1) e = n }
        END { if (!e) e = 1; print b[e] p[e] }' "$DATOS" | tr -d '\r')
else
    BASE="$NOMBRE$NUMERO"
    [ -z "$CLAVE" ] && CLAVE=$(inventada 16)
fi

mysql -e "CREATE DATABASE IF NOT EXISTS \`$BASE\`"
EXISTE=$(mysql -N -e "SELECT 1 FROM mysql.user WHERE User='$USUARIO' AND Host='localhost'")
if [ ! -f "$DATOS" ] || { [ -z "$EXISTE" ] && [ -n "$CLAVE" ]; }; then
    # The password goes to the server data file written below (or typed into the program).
    mysql -e "CREATE USER IF NOT EXISTS '$USUARIO'@'localhost' IDENTIFIED BY '$CLAVE';
              ALTER USER '$USUARIO'@'localhost' IDENTIFIED BY '$CLAVE';"
elif [ -z "$EXISTE" ]; then
    echo "El usuario $USUARIO no existe: indique en HOTEL_DBPASS la contraseña de los datos del servidor." >&2
    exit 1
fi
mysql -e "GRANT ALL PRIVILEGES ON \`$BASE\`.* TO '$USUARIO'@'localhost'"

if [ -z "$(mysql -N "$BASE" -e "SHOW TABLES LIKE 'fijos'")" ]; then
    mysql "$BASE" < src/Database/schema.sql
    echo "Esquema cargado en $BASE."
fi

# The first user of the program (role 25, administrator), when there is none: the permission
# prompt behind most menu jobs asks for a user and password of the usuarios table.
if [ -z "$(mysql -N "$BASE" -e 'SELECT 1 FROM usuarios LIMIT 1')" ]; then
    ADMINCLAVE=${HOTEL_ADMINPASS:-$(inventada 12)}
    mysql "$BASE" -e "INSERT INTO usuarios(\`user\`,logsg,permisos,lclave) VALUES('ADMIN','25','',SHA2('$ADMINCLAVE',256))"
    echo "Usuario del programa: ADMIN, clave $ADMINCLAVE."
fi

if [ ! -f "$DATOS" ]; then
    if [ "$CONFRUT" = 1 ]; then
        echo "Datos del Servidor: Servidor localhost, Base de datos $NOMBRE," \
             "Número $NUMERO, Usuario $USUARIO, Contraseña $CLAVE"
    else
        # The program's own writer (and its cipher) makes the file.
        MONO_IOMAP=all xvfb-run -a mono "$EXE" /eload SERVER=localhost \
            "DBASE=$NOMBRE" "PATH4=$NUMERO" \
            "UDBMN=$USUARIO" "PSDBM=$CLAVE" >/dev/null
        echo "Datos del servidor escritos en $DATOS (usuario $USUARIO, contraseña $CLAVE)."
    fi
fi

# Print previews need a printer: a PDF printer (made when it is missing) as the default.
service cups start >/dev/null
lpstat -p PDF >/dev/null 2>&1 || lpadmin -p PDF -v cups-pdf:/ -m lsb/usr/cups-pdf/CUPS-PDF_opt.ppd -E
lpadmin -d PDF

MONO_IOMAP=all exec xvfb-run -a mono "$EXE"
