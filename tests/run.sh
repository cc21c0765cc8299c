#!/usr/bin/env bash
# Builds TalvaTix and its tests, starts the stand-ins (SQL Server, printers) and runs the tests
# under Xvfb with the Spanish culture the program assumes.
set -euo pipefail
cd "$(dirname "$0")/.."
bash stubs/sqlserver.sh
bash stubs/printers.sh
dotnet build tests/TalvaTix.Tests.vbproj -v q --nologo -clp:ErrorsOnly
packages=$(dotnet nuget locals global-packages -l | sed 's/^global-packages: //')
runner="$packages/xunit.runner.console/2.9.3/tools/net48/xunit.console.exe"
set +e
LANG=es_ES.UTF-8 MONO_IOMAP=all xvfb-run -a -s "-screen 0 1600x1000x24" \
  mono "$runner" tests/bin/Debug/net48/TalvaTix.Tests.dll -parallel none "$@" | tee /tmp/talvatix-tests.log
status=${PIPESTATUS[0]}
set -e
grep -o 'Total: [0-9]*, Errors: [0-9]*, Failed: [0-9]*' /tmp/talvatix-tests.log | tail -1 |
  awk -F'[:,] *' '{ printf "%d passed, %d failed\n", $2 - $4 - $6, $6 + $4 }'
exit "$status"
