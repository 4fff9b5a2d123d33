#!/usr/bin/env bash
# Starts the site as start.sh does, runs the tests against it, stops what it started; fails when a test fails.
cd "$(dirname "$0")"
bash start.sh || { bash start.sh stop; exit 1; }
dotnet test tests/Tests.vbproj
status=$?
bash start.sh stop
exit $status
