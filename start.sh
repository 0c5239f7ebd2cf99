#!/usr/bin/env bash
# Starts the appointments board: a local PostgreSQL (standing in for SQL Server), the database
# from db/schema.sql and the sample data when it is new, the build, and the program under Mono.
# With no display it runs under Xvfb with the openbox window manager: Mono's SendKeys, which the
# forms' Enter handling uses, types into the window that a window manager marks active.
set -euo pipefail
cd "$(dirname "$0")"
port=$(bash scripts/pgstart)
db=$(grep -o 'Database=[a-z_]*' src/App.config | head -1 | cut -d= -f2)
psql=(psql -q -v ON_ERROR_STOP=1 -h 127.0.0.1 -p "$port" -U postgres)
if [ -z "$("${psql[@]}" -tAc "select 1 from pg_database where datname='$db'")" ]; then
  "${psql[@]}" -c "create database $db"
  "${psql[@]}" -d "$db" -f db/schema.sql -f db/sample.sql
fi
dotnet build src -nologo -v q
exe=src/bin/Debug/net48/MODHMUPDTHMAPP.exe
if [ -n "${DISPLAY:-}" ]; then mono "$exe"
else xvfb-run -a -s "-screen 0 1920x1080x24" sh -c "openbox >/dev/null 2>&1 & exec mono $exe"; fi
