#!/usr/bin/env bash
# ORCA データベースの代わり(スタブ): この機械の PostgreSQL を 127.0.0.1 で起動し、
# データベース orca(ユーザー orca、パスワード orca)を作り直して orca.sql を読み込む。
set -euo pipefail
here=$(cd "$(dirname "$0")" && pwd)
ver=$(ls /usr/lib/postgresql | sort -V | tail -n 1)
if ! pg_lsclusters -h | grep -q "^$ver main"; then
  pg_createcluster "$ver" main >/dev/null
fi
pg_ctlcluster "$ver" main start 2>/dev/null || true
for i in $(seq 1 30); do
  pg_isready -h 127.0.0.1 -q && break
  sleep 1
done
su postgres -c "psql -q -v ON_ERROR_STOP=1" <<'SQL'
SET client_min_messages = warning;
DROP DATABASE IF EXISTS orca;
DROP ROLE IF EXISTS orca;
CREATE ROLE orca LOGIN PASSWORD 'orca';
CREATE DATABASE orca OWNER orca ENCODING 'UTF8' TEMPLATE template0;
SQL
PGPASSWORD=orca psql -q -h 127.0.0.1 -U orca -d orca -v ON_ERROR_STOP=1 -f "$here/orca.sql"
echo "ORCA stand-in ready on 127.0.0.1:5432 (database orca, user orca)"
