#!/usr/bin/env bash
# Installs what is missing (Debian's mono-devel, mariadb-server, xvfb), starts the database, builds the
# program and its tests, and runs the tests under Xvfb in a day-first culture, one test class per run.
# Mono's drawing library (libgdiplus) now and then aborts the process with a double free in its font
# code, or throws from a form's finalizer after the tests end; a class whose run ends in such a crash is
# run once more.
set -e
cd "$(dirname "$0")/.."
missing=""
for p in mono-devel mariadb-server xvfb xauth; do dpkg -s $p >/dev/null 2>&1 || missing="$missing $p"; done
if [ -n "$missing" ]; then
  apt-get update -qq && DEBIAN_FRONTEND=noninteractive apt-get install -y -qq $missing >/dev/null
fi
db/start-db.sh
dotnet build tests/Tests.vbproj -v q -nologo
failed=0
for class in $(grep -ho '^Public Class [A-Za-z]*Tests' tests/*.vb | cut -d' ' -f3 | sort); do
  for attempt in 1 2; do
    set +e
    timeout 600 xvfb-run -a -s "-screen 0 1400x1000x24" env LANG=en_GB.UTF-8 MONO_IOMAP=all \
      mono tests/bin/Debug/net48/xunit.console.exe tests/bin/Debug/net48/Tests.dll -class TORVAVIK.$class "$@" \
      >/tmp/tests-$class.log 2>&1
    rc=$?
    set -e
    grep -qE 'Native Crash Reporting|Finalization of domain' /tmp/tests-$class.log && [ $attempt = 1 ] && { echo "$class: native crash, run again"; continue; }
    break
  done
  grep -E '\[FAIL\]|^ +(Assert|Expected|Actual|[A-Za-z.]+Exception)' /tmp/tests-$class.log | head -40
  echo "$class: $(grep -o 'Total: .*' /tmp/tests-$class.log || echo "no result (exit $rc)")"
  [ $rc = 0 ] || failed=1
done
exit $failed
