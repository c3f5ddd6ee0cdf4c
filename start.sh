#!/bin/bash
# Starts Colegios on this display against the local MariaDB (see README): builds the program,
# creates the database from the schema when it is missing, writes Center/eLoad.ini beside the program
# pointing at it, and runs the program under Mono.
cd "$(dirname "$0")"
DB=${COLEGIOS_DB:-G3_CBASE}
DBUSER=${COLEGIOS_DB_USER:-colegios}
DBPASS=${COLEGIOS_DB_PASSWORD:-colegios}
DATA=${COLEGIOS_DATA:-$HOME/colegios-data}
BIN=src/bin/Debug/net48

dotnet build src/Colegios.vbproj -nologo -v q >/dev/null || { echo "build failed"; exit 1; }

sql() { mariadb -h 127.0.0.1 -u"$DBUSER" -p"$DBPASS" "$@"; }
if ! sql -e "USE \`$DB\`" 2>/dev/null; then
    sql -e "CREATE DATABASE \`$DB\` CHARACTER SET utf8mb4" && sql "$DB" < src/Database/Colegios.sql || exit 1
fi

# The program keeps the database user and password encrypted (Correo.EncriptarCadena: AES-128-CBC).
enc() { printf '%s' "$1" | openssl enc -aes-128-cbc -K c0dd25d76b0484b86787f931cccd305b -iv 4c1033aabe464689217baa845a071b46 -base64 -A; }
mkdir -p "$DATA"/Base1/{Data/Fotos,Servicios,Clientes,Cuentas,Ventas,OrBuy,Update} "$DATA/Respaldos" "$DATA/mysql" "$BIN/Center"
# The program looks for the MySQL tools under their Windows names in its MySQL folder (PATH3).
ln -sf "$(command -v mariadb-dump || command -v mysqldump)" "$DATA/mysql/mysqldump.exe"
ln -sf "$(command -v mariadb || command -v mysql)" "$DATA/mysql/mysql.exe"
# One institution block in the layout LeerInicio reads: each line loses its first character.
{
    for line in "[EMP]" "NAME=Colegio" "TYPE=1" "SERVER=localhost" "DBASE=$DB" "PASSDB=" "PATH1=$DATA/" \
                "PATH2=$DATA/Respaldos/" "PATH3=$DATA/mysql/" "PREF=1" "PATH4=" "PATH5=1" "PATH6=" "TASK=0" \
                "UDBMN=$(enc "$DBUSER")" "PSDBM=$(enc "$DBPASS")" "PDFRE="; do
        echo "Ü$line"
    done
    echo "[/EMP]"
} > "$BIN/Center/eLoad.ini"

MONO_IOMAP=all LANG=es_ES.UTF-8 exec mono "$BIN/Colegios.exe"
