#!/usr/bin/env bash
# Builds every project that compiles and runs all tests under Mono (windows under Xvfb).
# Ends with a line "N passed, N failed"; exits non-zero when a build or a test fails.
set -uo pipefail
cd "$(dirname "$0")"
export MONO_IOMAP=all MONO_MANAGED_WATCHER=1
PROJECTS=(
  001_SysaTec/src/SysaTec.csproj
  001_SysaTec/src/App.vbproj
  002_SelraRex/src/SelraRex.vbproj
  003_GalnoNia/src/GalnoNia.vbproj
)
TESTS=(
  001_SysaTec/tests/SysaTec.Tests.csproj
  001_SysaTec/tests/vb/App.Tests.vbproj
  002_SelraRex/tests/SelraRex.Tests.vbproj
  003_GalnoNia/tests/GalnoNia.Tests.vbproj
)
if [ -f stubs/win32/Makefile ]; then make -C stubs/win32 || exit 1; fi
for p in "${PROJECTS[@]}" "${TESTS[@]}"; do
  dotnet build -c Release -nologo -v q "$p" || { echo "BUILD FAILED: $p"; exit 1; }
done
# Each test project gets its own SQL Server stand-in on a fresh database (the tests read SQLSTUB_PORT).
port0="${SQLSTUB_PORT:-14330}"
sqldb=$(mktemp -d); sqlpid=""
trap 'kill $sqlpid 2>/dev/null; wait $sqlpid 2>/dev/null; rm -rf "$sqldb"' EXIT
RUNNER="${NUGET_PACKAGES:-$HOME/.nuget/packages}/xunit.runner.console/2.9.3/tools/net472/xunit.console.exe"
passed=0; failed=0; rc=0
n=0
for t in "${TESTS[@]}"; do
  n=$((n + 1)); export SQLSTUB_PORT=$((port0 + n))
  python3 stubs/sqlserver/tds_sqlite.py --port "$SQLSTUB_PORT" --db "$sqldb/$n.db" & sqlpid=$!
  for _ in $(seq 100); do (: </dev/tcp/127.0.0.1/"$SQLSTUB_PORT") 2>/dev/null && break; sleep 0.1; done
  dll="$(dirname "$t")/bin/Release/net48/$(basename "${t%.*proj}").dll"
  log=$(mktemp)
  # The summary line decides: a runner that dies or hangs without it (a native crash in Mono's
  # libgdiplus has been seen once) is run once more; a test that fails is not.
  for try in 1 2; do
    timeout 1200 xvfb-run -a mono "$RUNNER" "$dll" -noshadow -parallel none 2>&1 | tee "$log"
    sum=$(grep -E 'Total: [0-9]+, Errors: [0-9]+, Failed: [0-9]+' "$log" | tail -n 1)
    [ -z "$sum" ] || break
  done
  total=$(sed -E 's/.*Total: ([0-9]+).*/\1/' <<<"$sum"); fail=$(sed -E 's/.*Failed: ([0-9]+).*/\1/' <<<"$sum")
  errs=$(sed -E 's/.*Errors: ([0-9]+).*/\1/' <<<"$sum"); skip=$(sed -E 's/.*Skipped: ([0-9]+).*/\1/' <<<"$sum")
  kill $sqlpid 2>/dev/null; wait $sqlpid 2>/dev/null
  if [ -z "$sum" ]; then rc=1; failed=$((failed + 1)); continue; fi
  passed=$((passed + total - fail - skip)); failed=$((failed + fail + errs))
  rm -f "$log"
done
[ "$failed" -eq 0 ] || rc=1
echo "$passed passed, $failed failed"
exit $rc
