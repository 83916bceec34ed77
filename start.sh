#!/bin/bash
# Starts the program: builds it when needed, creates its database from src/schema.sql when the
# file does not exist yet (what an installer did), then runs it under Mono (in Xvfb without a display).
set -e
cd "$(dirname "$0")"
dotnet build src -nologo -v q >/dev/null
DB="${XDG_CONFIG_HOME:-$HOME/.config}/VisRate/VisRate_GISMo.mdb"
if [ ! -f "$DB" ]; then
    mkdir -p "$(dirname "$DB")"
    sqlite3 "$DB" < src/schema.sql
fi
if [ -z "$DISPLAY" ]; then XVFB=(xvfb-run -a -s "-screen 0 1280x1024x24"); fi
exec "${XVFB[@]}" mono src/bin/Debug/net48/VisRateNET.exe
