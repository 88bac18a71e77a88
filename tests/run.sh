#!/usr/bin/env bash
# Builds the tool and its tests, runs the tests under Mono and Xvfb, and ends with "N passed, N failed".
cd "$(dirname "$0")/.." || exit 2
dotnet build tests/AlveVia.Tests -nologo -v q || exit 1
runner="${NUGET_PACKAGES:-$HOME/.nuget/packages}/xunit.runner.console/2.9.3/tools/net48/xunit.console.exe"
log=$(mktemp)
(cd tests/AlveVia.Tests/bin/Debug/net48 && xvfb-run -a mono "$runner" AlveVia.Tests.dll -noappdomain -parallel none) > "$log" 2>&1
# The forms' thread is ended at exit; Mono prints that abort, which is not a test result.
grep -v -e '^  at ' -e 'ThreadAbortException' "$log"
read -r total errors failed skipped < <(sed -n 's/.*Total: \([0-9]*\), Errors: \([0-9]*\), Failed: \([0-9]*\), Skipped: \([0-9]*\).*/\1 \2 \3 \4/p' "$log")
rm -f "$log"
[ -n "$total" ] || { echo "0 passed, 1 failed"; exit 1; }
echo "$((total - errors - failed - skipped)) passed, $((failed + errors)) failed"
[ "$((failed + errors))" -eq 0 ] && [ "$total" -gt 0 ]
