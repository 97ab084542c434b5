#!/usr/bin/env bash
# Installs what is missing, starts Xvfb, MariaDB and the SQL Server stand-in, builds, and runs the
# tests under Mono with an empty registry (HOME in a new temporary folder).
set -eu -o pipefail
cd "$(dirname "$0")"

need=""
command -v mono >/dev/null || need="$need mono-complete"
command -v Xvfb >/dev/null || need="$need xvfb"
command -v mariadbd >/dev/null || need="$need mariadb-server"
if [ -n "$need" ]; then
  apt-get update -qq && DEBIAN_FRONTEND=noninteractive apt-get install -y -qq $need >/dev/null
fi

export DISPLAY="${DISPLAY:-:99}"
n="${DISPLAY#:}"; n="${n%%.*}"
# An X server runs when its lock file names a live process; a socket left behind by one that has
# stopped does not count.
if ! { [ -e "/tmp/.X$n-lock" ] && [ -d "/proc/$(tr -d ' ' <"/tmp/.X$n-lock")" ]; }; then
  rm -f "/tmp/.X$n-lock" "/tmp/.X11-unix/X$n"
  Xvfb ":$n" -screen 0 1280x900x24 >/dev/null 2>&1 &
  for _ in $(seq 1 20); do [ -e "/tmp/.X11-unix/X$n" ] && break; sleep 0.5; done
fi
bash stubs/SqlServer/start.sh

dotnet build tests/FieldFinder.Tests/FieldFinder.Tests.vbproj -v q -nologo
runner="$(dotnet nuget locals global-packages -l | sed 's/^global-packages: //')xunit.runner.console/2.9.3/tools/net48/xunit.console.exe"
status=0
HOME="$(mktemp -d)" MONO_IOMAP=all mono "$runner" tests/FieldFinder.Tests/bin/Debug/net48/FieldFinder.Tests.dll -parallel none -noappdomain | tee "${TMPDIR:-/tmp}/fieldfinder-tests.log" || status=$?
# The closing line: N passed, N failed.
grep -Eo 'Total: [0-9]+, Errors: [0-9]+, Failed: [0-9]+, Skipped: [0-9]+' "${TMPDIR:-/tmp}/fieldfinder-tests.log" | tail -n 1 |
  awk -F'[:,] *' '{ printf "%d passed, %d failed\n", $2 - $4 - $6 - $8, $4 + $6 }'
exit $status
