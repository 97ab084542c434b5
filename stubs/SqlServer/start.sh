#!/usr/bin/env bash
# Starts the SQL Server stand-in: MariaDB (if it isn't running), the sample database SampleShop
# (made afresh), then the stand-in itself in the background on 127.0.0.1:${SQLSERVER_PORT:-1433}.
set -eu
here="$(cd "$(dirname "$0")" && pwd)"
port="${SQLSERVER_PORT:-1433}"
answers() { (exec 3<>"/dev/tcp/127.0.0.1/$1") 2>/dev/null; }

mariadb-admin ping >/dev/null 2>&1 || service mariadb start >/dev/null
mariadb < "$here/sample.sql"

if ! answers "$port"; then
  dotnet build "$here/SqlServer.vbproj" -c Release -v q -nologo >/dev/null
  nohup dotnet "$here/bin/Release/net10.0/SqlServer.dll" --port "$port" >"${TMPDIR:-/tmp}/sqlserver-stand-in.log" 2>&1 &
  for _ in $(seq 1 120); do answers "$port" && break; sleep 0.5; done
  answers "$port" || { echo "the SQL Server stand-in did not start; see ${TMPDIR:-/tmp}/sqlserver-stand-in.log" >&2; exit 1; }
fi
echo "SQL Server stand-in on 127.0.0.1:$port (sa / FieldFinder1, database SampleShop)"
