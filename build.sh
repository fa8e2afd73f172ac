#!/usr/bin/env bash
# Builds the solution; "./build.sh test" also prepares the stand-ins the tests need and runs the tests.
set -euo pipefail
cd "$(dirname "$0")"
export MONO_IOMAP=all
dotnet build Shipper.sln -nologo -v q
if [ "${1:-}" = "test" ]; then
    if [ -f stubs/carriers/setup.sh ]; then . stubs/carriers/setup.sh; fi
    xvfb-run -a dotnet test Shipper.sln --no-build -nologo
fi
