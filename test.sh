#!/bin/bash
# Installs what is missing (Mono, Xvfb, PostgreSQL), creates the database, builds SytaVan with its
# host stand-in and runs the tests under Mono and Xvfb. Run as root from the project's root.
set -euo pipefail
cd "$(dirname "$0")"
need=""
command -v mono >/dev/null && [ -d /usr/lib/mono/4.5/Facades ] || need="$need mono-devel libmono-system-windows-forms4.0-cil libmono-system-data4.0-cil libmono-system-xml-linq4.0-cil"
command -v xvfb-run >/dev/null && command -v xauth >/dev/null || need="$need xvfb xauth"
command -v pg_ctlcluster >/dev/null && [ -d /usr/lib/postgresql/15 ] || need="$need postgresql"
if [ -n "$need" ]; then
  apt-get update -qq
  DEBIAN_FRONTEND=noninteractive apt-get install -y -qq $need >/dev/null
fi
pg_ctlcluster 15 main start 2>/dev/null || true
for i in $(seq 1 30); do pg_isready -q -h localhost && break; sleep 1; done
bash stubs/db/setup.sh
dotnet build tests/SytaVan.Tests -nologo -v q -clp:ErrorsOnly
export MONO_IOMAP=all
out=$(mktemp)
# The runner goes in its own session, so that a Mono that hangs or crashes in its shutdown, after the
# summary, can be stopped; the summary decides.
setsid xvfb-run -a -s "-screen 0 1280x1024x24" mono ~/.nuget/packages/xunit.runner.console/2.9.3/tools/net48/xunit.console.exe \
  tests/SytaVan.Tests/bin/Debug/net48/SytaVan.Tests.dll -parallel none -noshadow >"$out" 2>&1 &
pid=$!
for i in $(seq 1 2400); do
  kill -0 $pid 2>/dev/null || break
  if grep -q "Total: [0-9]*, Errors" "$out"; then
    for j in $(seq 1 30); do kill -0 $pid 2>/dev/null || break; sleep 1; done
    kill -0 $pid 2>/dev/null && kill -- -$pid 2>/dev/null || true
    break
  fi
  sleep 1
done
kill -0 $pid 2>/dev/null && kill -- -$pid 2>/dev/null || true
wait $pid 2>/dev/null || true
cat "$out"
# The plain closing line: N passed, N failed
summary=$(sed -n 's/.*Total: \([0-9]*\), Errors: \([0-9]*\), Failed: \([0-9]*\), Skipped: \([0-9]*\).*/\1 \2 \3 \4/p' "$out" | tail -1)
rm -f "$out"
[ -n "$summary" ] || { echo "0 passed, 1 failed (the test runner gave no summary)"; exit 1; }
set -- $summary
echo "$(($1 - $2 - $3 - $4)) passed, $(($2 + $3)) failed, $4 skipped"
[ "$1" -gt 0 ] && [ $(($2 + $3)) -eq 0 ]
