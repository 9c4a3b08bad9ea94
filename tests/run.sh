#!/usr/bin/env bash
# Installs what is missing (Debian's mono-devel, mariadb-server, xvfb), starts the database, builds the
# program and its tests, and runs the tests under Xvfb in a day-first culture.
set -e
cd "$(dirname "$0")/.."
missing=""
for p in mono-devel mariadb-server xvfb xauth; do dpkg -s $p >/dev/null 2>&1 || missing="$missing $p"; done
if [ -n "$missing" ]; then
  apt-get update -qq && DEBIAN_FRONTEND=noninteractive apt-get install -y -qq $missing >/dev/null
fi
db/start-db.sh
dotnet build tests/Tests.vbproj -v q -nologo
xvfb-run -a -s "-screen 0 1400x1000x24" env LANG=en_GB.UTF-8 MONO_IOMAP=all \
  mono tests/bin/Debug/net48/xunit.console.exe tests/bin/Debug/net48/Tests.dll "$@"
