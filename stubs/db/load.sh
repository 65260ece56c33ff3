#!/usr/bin/env bash
# Starts the local PostgreSQL server (Debian's cluster) and makes database $1 afresh for the
# OracleClient stand-in: role, NVL and DUAL (setup.sql), the program's tables (src/schema.sql),
# then any further SQL files given, such as the sample rows.
set -euo pipefail
cd "$(dirname "$0")/../.."
db=$1; shift
ver=$(ls /usr/lib/postgresql | sort -n | tail -1)
pg_ctlcluster "$ver" main status >/dev/null 2>&1 || pg_ctlcluster "$ver" main start
runuser -u postgres -- psql -q -v ON_ERROR_STOP=1 -v db="$db" < stubs/db/setup.sql
for f in src/schema.sql "$@"; do
  PGPASSWORD=regmf psql -q -v ON_ERROR_STOP=1 -h localhost -U regmf -d "$db" < "$f"
done
