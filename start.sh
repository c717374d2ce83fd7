#!/usr/bin/env bash
# Starts the program: MariaDB (schema loaded if the database is missing), build, then the window
# (under xvfb-run when there is no display).
set -e
cd "$(dirname "$0")"
service mariadb start >/dev/null 2>&1 || service mysql start
mysql -e 'USE sbs' 2>/dev/null || mysql < src/SBS_Schema.sql
dotnet build src -v q -nologo
cd src/bin/Debug/net48
export MONO_IOMAP=all
if [ -n "${DISPLAY:-}" ]; then exec mono SmallBusinessSystem.exe; else exec xvfb-run -a mono SmallBusinessSystem.exe; fi
