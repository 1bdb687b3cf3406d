#!/usr/bin/env bash
# Installs and starts what the tests need (scripts/start.sh), then runs the tests against the running page.
set -euo pipefail
cd "$(dirname "$0")/.."
scripts/start.sh
APP_URL="http://127.0.0.1:${PORT:-8080}" dotnet test tests/Tests.vbproj -nologo
