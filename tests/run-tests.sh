#!/usr/bin/env bash
# Builds and runs the tests: starts the stand-in ORCA database, then the VB xunit tests under Xvfb.
set -e
cd "$(dirname "$0")/.."
bash stubs/start-db.sh
xvfb-run -a dotnet test tests/ORCAPatientSearchBiko.Tests.vbproj
