#!/usr/bin/env bash
# Sets up and starts the site (scripts/start.sh), then serves it at http://127.0.0.1:8080/ until stopped.
set -euo pipefail
root=$(cd "$(dirname "$0")/.." && pwd)
bash "$root/scripts/start.sh"
run=/tmp/backend-site
trap 'kill "$(cat "$run/mono.pid")" "$(cat "$run/nginx.pid")" 2>/dev/null' EXIT
echo "Sign in: http://127.0.0.1:8080/login.aspx?ReturnUrl=/admin/useraccountpolicies/Default.aspx (Ctrl+C stops)"
tail --pid="$(cat "$run/mono.pid")" -f "$run/mono.log"
