#!/usr/bin/env bash
# Starts the stand-ins the program needs on this machine and loads a fresh sample database:
# PostgreSQL 15 (for the Oracle server) with db/schema.sql and db/sample.sql, and CUPS with the cups-pdf queue PDF.
set -e
here=$(cd "$(dirname "$0")" && pwd)
pg_ctlcluster 15 main start 2>/dev/null || pg_ctlcluster 15 main status >/dev/null
for i in $(seq 1 30); do pg_isready -q -h localhost && break; sleep 1; done
su postgres -c "psql -q -v ON_ERROR_STOP=1" <<SQL
DROP DATABASE IF EXISTS syohn;
DROP ROLE IF EXISTS syohn;
CREATE ROLE syohn LOGIN PASSWORD 'syohn';
CREATE DATABASE syohn OWNER syohn;
SQL
cat "$here/schema.sql" "$here/sample.sql" | PGPASSWORD=syohn psql -q -v ON_ERROR_STOP=1 -h localhost -U syohn syohn
pgrep -x cupsd >/dev/null || cupsd
for i in $(seq 1 30); do lpstat -r 2>/dev/null | grep -q "is running" && break; sleep 1; done
lpstat -p PDF >/dev/null 2>&1 || lpadmin -p PDF -v cups-pdf:/ -m lsb/usr/cups-pdf/CUPS-PDF_opt.ppd -E
lpoptions -d PDF >/dev/null
