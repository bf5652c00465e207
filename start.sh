#!/usr/bin/env bash
# Starts the SQL Server stand-in and the program; on first use the database installer makes the
# database DorneVex and writes the program's connection string.
set -e
cd "$(dirname "$0")"
export MONO_IOMAP=all FONTCONFIG_FILE="$PWD/fonts.conf"
bash stubs/SqlServer/start.sh
[ -f bin/jalroNexDorneVex/jalroNex.DorneVex.exe ] || dotnet build DorneVex.sln -nologo -v q
if ! mariadb -h 127.0.0.1 -P "${DORNEVEX_MYSQL_PORT:-3307}" -u root -e "USE DorneVex" 2>/dev/null; then
  (cd bin/InstallDataBase && mono InstallDataBase.exe /file=../jalroNexDorneVex/)
fi
cd bin/jalroNexDorneVex && exec mono jalroNex.DorneVex.exe
