#!/bin/bash
# Builds SelvoTor and serves it at http://127.0.0.1:$PORT (8080): the SQL Server stand-in on the port that
# src/Web.config names, fastcgi-mono-server4 on $FCGI_PORT (9000) and nginx in front. Ctrl+C stops all three.
# The database file ($DB_FILE, .run/TurboSabre.db) is kept between starts.
set -e
cd "$(dirname "$0")"
ROOT=$(pwd)
PORT=${PORT:-8080}
FCGI_PORT=${FCGI_PORT:-9000}
RUN=${RUN_DIR:-$ROOT/.run}
DB_FILE=${DB_FILE:-$RUN/TurboSabre.db}
DB_PORT=$(grep -o 'Data Source=127.0.0.1,[0-9]*' src/Web.config | cut -d, -f2)
mkdir -p "$RUN"
dotnet build -nologo -v q src/SelvoTor.vbproj
dotnet build -nologo -v q stubs/SqlServer/SqlServer.vbproj
sed -e "s|@RUN@|$RUN|g" -e "s|@ROOT@|$ROOT|g" -e "s|@PORT@|$PORT|g" -e "s|@FCGI_PORT@|$FCGI_PORT|g" nginx.conf > "$RUN/nginx.conf"

trap 'kill $(jobs -p) 2>/dev/null; wait' EXIT
trap 'exit 0' INT TERM
dotnet stubs/SqlServer/bin/Debug/net10.0/SqlServer.dll "$DB_PORT" "$DB_FILE" src/App_Data/TurboSabre.sql &
env -u DISPLAY MONO_IOMAP=all fastcgi-mono-server4 /applications=/:"$ROOT/src" /socket=tcp:127.0.0.1:"$FCGI_PORT" &
nginx -p "$RUN" -c "$RUN/nginx.conf" &
echo "SelvoTor: http://127.0.0.1:$PORT/Login1.aspx"
wait -n
