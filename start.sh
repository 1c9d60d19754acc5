#!/usr/bin/env bash
# Builds the program and its stand-ins, starts the SQL Server stand-in (127.0.0.1,1433) and the
# vendor's web host stand-in, then starts the program on the current DISPLAY.
set -e
cd "$(dirname "$0")"
DATA="$PWD/.data"
VENDOR_PORT=8088
dotnet build src/wspeldedex.vbproj -nologo -v q
dotnet build stubs/SqlServer/SqlServer.vbproj -nologo -v q
dotnet build stubs/Vendor/Vendor.vbproj -nologo -v q
APP="$PWD/src/bin/Debug/net48"
mkdir -p "$DATA/db" "$DATA/vendor/Update/Valdetia_sonic"
# The host first publishes the program's own version, so a normal start finds nothing newer.
[ -f "$DATA/vendor/Update/Valdetia_sonic/CheckUpdate.txt" ] || echo "9.0.0.0" > "$DATA/vendor/Update/Valdetia_sonic/CheckUpdate.txt"
# The program reads StartupPath & "\connect.txt": under Mono that is one literal file name.
[ -f "$APP\\connect.txt" ] || printf '127.0.0.1,1433\nSieuAm\nsa\nSieuAm@123\n' > "$APP\\connect.txt"
# Mono starts StartupPath & "\AutoUpdate.exe" as <app folder>/AutoUpdate.exe, while the program
# downloads the updater under that literal name: this link joins the two.
ln -sfn "$APP\\AutoUpdate.exe" "$APP/AutoUpdate.exe"
mono stubs/SqlServer/bin/Debug/net48/SqlServer.exe 1433 "$DATA/db" sa 'SieuAm@123' src/BaseSchema.sql > "$DATA/sqlserver.log" 2>&1 &
SQL=$!
mono stubs/Vendor/bin/Debug/net48/Vendor.exe $VENDOR_PORT "$DATA/vendor" > "$DATA/vendor.log" 2>&1 &
VENDOR=$!
trap 'kill $SQL $VENDOR 2>/dev/null' EXIT
sleep 2
cd "$APP"
http_proxy="http://127.0.0.1:$VENDOR_PORT" mono wspeldedex.exe
