#!/usr/bin/env bash
# Builds, starts the SQL Server stand-in (database cms.db, made from src/Database/CMS.sql on
# first start) and the program; under Xvfb on :99 when there is no display.
set -euo pipefail
cd "$(dirname "$0")"
export MONO_IOMAP=all LANG=en_IN.UTF-8
dotnet build ReturnManagement.slnx -nologo -v q
pids=()
trap 'kill "${pids[@]}" 2>/dev/null || true' EXIT
if [ -z "${DISPLAY:-}" ]; then
  Xvfb :99 -screen 0 1366x900x24 >/dev/null 2>&1 & pids+=($!)
  export DISPLAY=:99
fi
mono stubs/SqlServer/bin/Debug/net48/SqlServerStandIn.exe --port 1433 --db cms.db --script src/Database/CMS.sql & pids+=($!)
for _ in $(seq 1 100); do (exec 3<>/dev/tcp/127.0.0.1/1433) 2>/dev/null && break; sleep 0.2; done
mono src/bin/Debug/net48/ReturnManagement.exe
