#!/usr/bin/env bash
# Builds every part and runs the tests against a fresh database.
set -euo pipefail
cd "$(dirname "$0")/.."
export MONO_IOMAP=all DOTNET_CLI_TELEMETRY_OPTOUT=1 DOTNET_NOLOGO=1
bash scripts/db.sh
dotnet build ZalsaNex.slnx -nologo -v q -clp:NoSummary
dotnet test tests/ZalsaNex.Tests/ZalsaNex.Tests.vbproj --no-build -nologo --logger "console;verbosity=normal" 2>&1 | tee /tmp/zalsanex-tests.log
# the closing line in plain words
sed -n 's/.*Failed: *\([0-9]*\), Passed: *\([0-9]*\), Skipped: *\([0-9]*\).*/\2 passed, \1 failed, \3 skipped/p' /tmp/zalsanex-tests.log | tail -1
