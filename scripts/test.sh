#!/usr/bin/env bash
# Builds every part, starts the site on a fresh database (scripts/start.sh), runs the tests, checks
# the site's login and the markup of every page (scripts/check-site.sh), and stops the site.
set -euo pipefail
cd "$(dirname "$0")/.."
export MONO_IOMAP=all DOTNET_CLI_TELEMETRY_OPTOUT=1 DOTNET_NOLOGO=1
dotnet build ZalsaNex.slnx -nologo -v q -clp:NoSummary
trap 'bash scripts/stop.sh --keep-db >/dev/null 2>&1 || true' EXIT
bash scripts/start.sh
set +e
dotnet test tests/ZalsaNex.Tests/ZalsaNex.Tests.vbproj --no-build -nologo --logger "console;verbosity=normal" > "${ZALSANEX_RUN:-/tmp/zalsanex-host}/tests.log" 2>&1
resultado=$?
set -e
grep -E "^\s+(Passed|Failed) |Error Message|Assert|Expected|Actual|^Failed!|^Passed!" "${ZALSANEX_RUN:-/tmp/zalsanex-host}/tests.log" || cat "${ZALSANEX_RUN:-/tmp/zalsanex-host}/tests.log"
bash scripts/check-site.sh
# the closing line in plain words
pasaron=$(sed -n 's/^ *Passed: *\([0-9]*\).*/\1/p' "${ZALSANEX_RUN:-/tmp/zalsanex-host}/tests.log" | tail -1)
fallaron=$(sed -n 's/^ *Failed: *\([0-9]*\).*/\1/p' "${ZALSANEX_RUN:-/tmp/zalsanex-host}/tests.log" | tail -1)
echo "${pasaron:-0} passed, ${fallaron:-0} failed"
exit $resultado
