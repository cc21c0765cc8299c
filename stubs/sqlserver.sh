#!/usr/bin/env bash
# Starts the SQL Server stand-in: PostgreSQL 15 (Debian) with an empty database "talvatix", then
# stubs/SqlServer (a TDS server in Visual Basic) on 127.0.0.1:50152, loading the program's schema
# src/Database/TalvaTix.sql and the hotel stand-in's Hotel.sql. Its log: /tmp/talvatix-sqlserver.log
set -euo pipefail
here=$(cd "$(dirname "$0")" && pwd)
root=$(dirname "$here")
if ! command -v pg_ctlcluster >/dev/null || [ ! -d /usr/lib/postgresql/15 ]; then
  apt-get update -q && DEBIAN_FRONTEND=noninteractive apt-get install -y -q postgresql-15 >/dev/null
fi
pg_lsclusters -h | grep -q '^15 *main' || pg_createcluster 15 main >/dev/null
# a restart also picks up a PostgreSQL that apt has just upgraded under a running server
pg_ctlcluster 15 main restart 2>/dev/null || pg_ctlcluster 15 main start
pkill -f 'SqlServer.dll' 2>/dev/null || true
su postgres -c "psql -tAc \"SELECT 1 FROM pg_roles WHERE rolname = 'talvatix'\"" | grep -q 1 ||
  su postgres -c "psql -q -c \"CREATE ROLE talvatix LOGIN SUPERUSER PASSWORD 'talvatix'\""
su postgres -c "psql -q -v ON_ERROR_STOP=1" <<'SQL' >/dev/null
SET client_min_messages = warning;
DROP DATABASE IF EXISTS talvatix WITH (FORCE);
CREATE DATABASE talvatix OWNER talvatix;
\c talvatix
CREATE EXTENSION citext;
SQL
dotnet build -c Release -v q --nologo "$here/SqlServer/SqlServer.vbproj" >/dev/null
nohup dotnet "$here/SqlServer/bin/Release/net10.0/SqlServer.dll" \
  --pg "Host=127.0.0.1;Username=talvatix;Password=talvatix;Database=talvatix" \
  --user sa --password TalvaTix.2026 \
  --load "$root/src/Database/TalvaTix.sql" --load "$here/SqlServer/Hotel.sql" \
  > /tmp/talvatix-sqlserver.log 2>&1 &
for _ in $(seq 1 60); do
  grep -q listening /tmp/talvatix-sqlserver.log && { echo "SQL Server stand-in on 127.0.0.1:50152"; exit 0; }
  sleep 1
done
cat /tmp/talvatix-sqlserver.log
exit 1
