#!/usr/bin/env bash
# Builds the program, the stand-ins and the tests, starts Xvfb (when there is no display) and
# the SQL Server stand-in on a fresh database, and runs the tests under Mono.
set -euo pipefail
cd "$(dirname "$0")/.."
export MONO_IOMAP=all LANG=en_IN.UTF-8
dotnet build ReturnManagement.slnx -nologo -v q
work=$(mktemp -d)
pids=()
trap 'kill "${pids[@]}" 2>/dev/null || true' EXIT
if [ -z "${DISPLAY:-}" ]; then
  Xvfb :97 -screen 0 1366x900x24 >/dev/null 2>&1 & pids+=($!)
  export DISPLAY=:97
fi
mono stubs/SqlServer/bin/Debug/net48/SqlServerStandIn.exe --port 1433 --db "$work/cms.db" --script src/Database/CMS.sql >"$work/sqlserver.log" 2>&1 & pids+=($!)
for _ in $(seq 1 100); do (exec 3<>/dev/tcp/127.0.0.1/1433) 2>/dev/null && break; sleep 0.2; done
runner="$(dotnet nuget locals global-packages -l | sed 's/^global-packages: //')xunit.runner.console/2.9.3/tools/net472/xunit.console.exe"
cd tests/ReturnManagement.Tests/bin/Debug/net48
set +e
timeout 1200 mono "$runner" ReturnManagement.Tests.dll -noshadow -parallel none | tee "$work/xunit.txt"
rc=${PIPESTATUS[0]}
set -e
total=$(grep -oE 'Total: [0-9]+' "$work/xunit.txt" | tail -1 | grep -oE '[0-9]+' || echo 0)
failed=$(grep -oE 'Failed: [0-9]+' "$work/xunit.txt" | tail -1 | grep -oE '[0-9]+' || echo 0)
errors=$(grep -oE 'Errors: [0-9]+' "$work/xunit.txt" | tail -1 | grep -oE '[0-9]+' || echo 0)
echo "Tests: $((total - failed)) passed, $((failed + errors)) failed"
exit "$rc"
