#!/usr/bin/env bash
# Starts the program here under Xvfb: login, then the main menu. Builds it first and makes a
# fresh database beside it from GARDAVAN/db/schema.sql when there is none.
set -euo pipefail
cd "$(dirname "$0")"
dotnet build GARDAVAN/src/GARDAVAN.vbproj -nologo -v q -clp:ErrorsOnly
bin=GARDAVAN/src/bin/Debug
[ -f "$bin/GARDAVAN.mdb" ] || sqlite3 "$bin/GARDAVAN.mdb" < GARDAVAN/db/schema.sql
export MONO_IOMAP=all PROCESSOR_ARCHITECTURE="${PROCESSOR_ARCHITECTURE:-AMD64}"
exec xvfb-run -a -s "-screen 0 1280x1024x24" mono "$bin/GARDAVAN.exe"
