#!/usr/bin/env bash
# Starts the program: installs what is missing, starts MariaDB (schema loaded if the database is
# missing) and CUPS (a PDF printer as the default when there is no printer), builds, then the
# window (under xvfb-run when there is no display) with the fonts of fonts.conf.
set -e
cd "$(dirname "$0")"
bash .ci/install
service mariadb start >/dev/null 2>&1 || service mysql start
mysql -e 'USE sbs' 2>/dev/null || mysql < src/SBS_Schema.sql
service cups start >/dev/null
lpstat -v >/dev/null 2>&1 || { lpadmin -p PDF -v cups-pdf:/ -m lsb/usr/cups-pdf/CUPS-PDF_opt.ppd -E && lpadmin -d PDF; }
dotnet build src -v q -nologo
export MONO_IOMAP=all FONTCONFIG_FILE="$PWD/fonts.conf"
cd src/bin/Debug/net48
if [ -n "${DISPLAY:-}" ]; then exec mono SmallBusinessSystem.exe; else exec xvfb-run -a mono SmallBusinessSystem.exe; fi
