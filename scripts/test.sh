#!/usr/bin/env bash
# Builds and starts the program as scripts/start.sh does, runs the tests against it, stops it all.
set -uo pipefail
cd "$(dirname "$0")/.."
bash scripts/start.sh || { bash scripts/stop.sh; exit 1; }
dotnet test tests/App.Tests.vbproj -nologo
rc=$?
bash scripts/stop.sh
exit $rc
