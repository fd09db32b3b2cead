#!/usr/bin/env bash
# The start command: builds the program and the stand-in data server, makes MariaDB ready (as
# root), starts the server on 127.0.0.1 and then the program, in the working folder run/, which
# holds the work group databases (run/data), the Outlook stand-in's outbox (run/outbox) and the
# folder that the program names c:\Temp. The server stops when the program ends.
set -eu
root=$(cd "$(dirname "$0")" && pwd)
dotnet build "$root/src" -nologo -v q
dotnet build "$root/stubs/DataServer" -nologo -v q
if [ "$(id -u)" = 0 ]; then sh "$root/stubs/mariadb-odbc.sh"; sh "$root/stubs/cups-pdf.sh"; fi
mkdir -p "$root/run/c:/Temp" "$root/run/c:\\Temp"
cd "$root/run"
mono "$root/stubs/DataServer/bin/Debug/net48/DataServer.exe" "$root/db/schema.sql" data > server.log 2>&1 &
server=$!
trap 'kill $server 2>/dev/null' EXIT
for i in $(seq 120); do grep -q listening server.log && break; sleep 0.5; done
grep -q listening server.log || { cat server.log; exit 1; }
FLOW_OUTBOX="$root/run" MONO_IOMAP=all mono "$root/src/bin/Debug/net48/FlowBackOffice.exe"
