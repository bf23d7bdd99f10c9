#!/usr/bin/env bash
# Starts dorveLix: a local MariaDB on 127.0.0.1:3307 (data in .db/app; a new one gets the schema and
# the sample rows of stubs/sample.sql), then builds the program and runs it under Mono, under Xvfb
# when there is no display.
set -e
root=$(cd "$(dirname "$0")/.." && pwd)
cd "$root"
if [ "$(scripts/db.sh .db/app 3307)" = new ]; then
  mariadb --socket=.db/app/mysqld.sock -uroot < stubs/sample.sql
fi
dotnet build src/dorveLix.vbproj -v q -nologo
export MONO_IOMAP=all
exe=src/bin/Debug/net48/dorveLix.exe
if [ -n "$DISPLAY" ]; then exec mono "$exe"; else exec xvfb-run -a -s "-screen 0 1280x1024x24" mono "$exe"; fi
