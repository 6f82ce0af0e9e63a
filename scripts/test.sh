#!/usr/bin/env bash
# Builds and runs the tests: starts the site (scripts/start.sh, which sets up and builds it), builds the tests
# and runs them with xunit's console runner under Mono, against the started site and its database.
set -euo pipefail
cd "$(dirname "$0")/.."
bash scripts/start.sh
dotnet build tests/Tests.vbproj -nologo -v:q
packages=$(dotnet nuget locals global-packages -l | sed 's/^global-packages: //')
SITE_URL=$(cat run/url) mono "$packages/xunit.runner.console/2.9.3/tools/net48/xunit.console.exe" \
    tests/bin/Debug/net48/Tests.dll | tee run/tests.log
# The closing line in the plain form: N passed, N failed.
sed -n 's/.*Total: \([0-9]*\), Errors: \([0-9]*\), Failed: \([0-9]*\), Skipped: \([0-9]*\).*/\1 \2 \3 \4/p' run/tests.log |
    while read -r total errors failed skipped; do
        echo "$((total - errors - failed - skipped)) passed, $((errors + failed)) failed, $skipped skipped"
    done
