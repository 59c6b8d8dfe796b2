#!/usr/bin/env bash
# Sets up and starts the site (scripts/start.sh), then runs the tests against it.
set -euo pipefail
root=$(cd "$(dirname "$0")/.." && pwd)
bash "$root/scripts/start.sh"
dotnet test "$root/tests/Tests.vbproj" -nologo
