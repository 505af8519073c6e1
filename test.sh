#!/usr/bin/env bash
# Builds and starts the site (./start.sh), runs the tests in tests/ against it, then stops it.
set -uo pipefail
cd "$(dirname "$0")"
./start.sh || exit 1
dotnet test tests/Tests.vbproj --nologo
status=$?
./start.sh stop
exit $status
