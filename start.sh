#!/usr/bin/env bash
# Starts TaxBox: builds it, creates its database from TaxBox/TaxBox_Schema.sql when the
# database is missing (through the SQL Server stand-in's sqlcmd), and runs the program, under Xvfb
# when there is no display. The database is the one TaxBox.exe.config names (data/TaxBox.db).
set -eu
cd "$(dirname "$0")"
export MONO_IOMAP=all
dotnet build TaxBox/TaxBox.vbproj -c Release -nologo -v q -clp:ErrorsOnly
bin=TaxBox/bin/Release/net48
conn=$(sed -n 's/.*name="WS_Data".*connectionString="\([^"]*\)".*/\1/p' "$bin/TaxBox.exe.config")
data=$(echo "$conn" | tr ';' '\n' | sed -n 's/^ *Data Source *= *//Ip')
db=$(echo "$conn" | tr ';' '\n' | sed -n 's/^ *Initial Catalog *= *//Ip')
if [ ! -f "$data/$db.db" ]; then
  mkdir -p "$data"
  mono "$bin/SqlServer.exe" -S "$data" -Q "CREATE DATABASE [$db]"
  mono "$bin/SqlServer.exe" -S "$data" -d "$db" -i TaxBox/TaxBox_Schema.sql || { rm -f "$data/$db.db"; exit 1; }
fi
if [ -n "${DISPLAY:-}" ]; then
  exec mono "$bin/TaxBox.exe" "$@"
else
  exec xvfb-run -a -s "-screen 0 1280x1024x24" mono "$bin/TaxBox.exe" "$@"
fi
