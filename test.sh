#!/usr/bin/env bash
# Builds and runs the tests on a test database in the local PostgreSQL; with no display, under
# Xvfb with the openbox window manager, as start.sh runs the program.
set -euo pipefail
cd "$(dirname "$0")"
bash scripts/pgstart >/dev/null
run="dotnet test tests --blame-hang-timeout 5m"
if [ -n "${DISPLAY:-}" ]; then $run
else xvfb-run -a -s "-screen 0 1920x1080x24" sh -c "openbox >/dev/null 2>&1 & exec $run"; fi
