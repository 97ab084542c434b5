#!/usr/bin/env bash
# Installs what is missing, starts MariaDB and the SQL Server stand-in, builds, and runs the
# tests under Mono on an Xvfb with an empty registry (HOME in a new temporary folder).
set -eu -o pipefail
cd "$(dirname "$0")"

need=""
command -v mono >/dev/null || need="$need mono-complete"
command -v xvfb-run >/dev/null || need="$need xvfb"
command -v xauth >/dev/null || need="$need xauth"
command -v mariadbd >/dev/null || need="$need mariadb-server"
if [ -n "$need" ]; then
  apt-get update -qq && DEBIAN_FRONTEND=noninteractive apt-get install -y -qq $need >/dev/null
fi

bash stubs/SqlServer/start.sh

dotnet build tests/FieldFinder.Tests/FieldFinder.Tests.vbproj -v q -nologo
runner="$(dotnet nuget locals global-packages -l | sed 's/^global-packages: //')xunit.runner.console/2.9.3/tools/net48/xunit.console.exe"
status=0
# xvfb-run starts an Xvfb of the tests' own on a free display and waits until it answers.
HOME="$(mktemp -d)" MONO_IOMAP=all xvfb-run -a -s "-screen 0 1280x900x24" mono "$runner" tests/FieldFinder.Tests/bin/Debug/net48/FieldFinder.Tests.dll -parallel none -noappdomain | tee "${TMPDIR:-/tmp}/fieldfinder-tests.log" || status=$?
# The closing line: N passed, N failed.
grep -Eo 'Total: [0-9]+, Errors: [0-9]+, Failed: [0-9]+, Skipped: [0-9]+' "${TMPDIR:-/tmp}/fieldfinder-tests.log" | tail -n 1 |
  awk -F'[:,] *' '{ printf "%d passed, %d failed\n", $2 - $4 - $6 - $8, $4 + $6 }'
exit $status
