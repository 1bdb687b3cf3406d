#!/usr/bin/env bash
# Installs and starts what the tests need (scripts/start.sh), loads the schema and seed afresh, then
# runs the tests against the running page.
set -euo pipefail
cd "$(dirname "$0")/.."
scripts/start.sh
PGPASSWORD=mediware PGOPTIONS="-c client_min_messages=warning" psql -h 127.0.0.1 -U mediware -d mediware -v ON_ERROR_STOP=1 -q \
    -c "DROP SCHEMA public CASCADE" -c "CREATE SCHEMA public" -f db/schema.sql -f db/seed.sql
APP_URL="http://127.0.0.1:${PORT:-8080}" dotnet test tests/Tests.vbproj -nologo
