#!/usr/bin/env bash
# The build-and-test command: starts the site and its database (building and installing what is
# missing), runs the tests against it over HTTP, and stops what it started.
set -uo pipefail
here=$(cd "$(dirname "$0")" && pwd)
bash "$here/start.sh" || exit 1
log=$(mktemp)
dotnet test "$here/../tests/LaundryTests.vbproj" 2>&1 | tee "$log"
status=${PIPESTATUS[0]}
bash "$here/stop.sh"
summary=$(grep -oE "Failed: +[0-9]+, Passed: +[0-9]+" "$log" | tail -n 1)
rm -f "$log"
if [ -n "$summary" ]; then
    read -r failed passed <<< "$(echo "$summary" | grep -oE "[0-9]+" | tr '\n' ' ')"
    echo "$passed passed, $failed failed"
fi
exit "$status"
