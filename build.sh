#!/usr/bin/env bash
# Builds the solution; "./build.sh test" also prepares the stand-ins the tests need and runs the tests.
set -euo pipefail
cd "$(dirname "$0")"
export MONO_IOMAP=all
dotnet build Shipper.sln -nologo -v q
if [ "${1:-}" = "test" ]; then
    . stubs/carriers/setup.sh
    log=$(mktemp)
    status=0
    xvfb-run -a dotnet test Shipper.sln --no-build -nologo 2>&1 | tee "$log" || status=$?
    summary=$(grep -E 'Failed: +[0-9]+, Passed: +[0-9]+' "$log" | tail -1)
    echo "$(echo "$summary" | sed -E 's/.*Passed: +([0-9]+).*/\1/') passed, $(echo "$summary" | sed -E 's/.*Failed: +([0-9]+).*/\1/') failed"
    rm -f "$log"
    exit $status
fi
