#!/usr/bin/env bash
# Starts TalvaTix with its stand-ins: PostgreSQL with an empty database and the schema loaded, the
# SQL Server stand-in on 127.0.0.1:50152, the printer queues, then the program on the current
# display with the Spanish culture it assumes.
set -euo pipefail
cd "$(dirname "$0")"
bash stubs/sqlserver.sh
bash stubs/printers.sh
dotnet build src/TalvaTix.vbproj -v q --nologo -clp:ErrorsOnly
cd src/bin/Debug/net48
LANG=es_ES.UTF-8 MONO_IOMAP=all exec mono TalvaTix.exe
