#!/bin/bash
# Starts the SQL Server stand-in: Debian's PostgreSQL 15, the role it uses, then the TDS server
# (mono bin/Debug/net48/SqlServer.exe) in the background on 127.0.0.1:1433 (SSRP on UDP 1434).
# Idempotent: does nothing that is already running. Builds nothing.
here="$(cd "$(dirname "$0")" && pwd)"
port=${SQLSTUB_PORT:-1433}
if ! pg_lsclusters -h 2>/dev/null | grep -q online; then
  service postgresql start >/dev/null 2>&1 || pg_ctlcluster 15 main start
fi
for i in $(seq 1 30); do pg_isready -q -h 127.0.0.1 && break; sleep 0.5; done
su postgres -c "psql -tAc \"SELECT 1 FROM pg_roles WHERE rolname = 'mssql'\"" | grep -q 1 ||
  su postgres -c "psql -qc \"CREATE ROLE mssql LOGIN SUPERUSER PASSWORD 'mssql'\""
if ! (echo > /dev/tcp/127.0.0.1/$port) 2>/dev/null; then
  nohup mono "$here/bin/Debug/net48/SqlServer.exe" > "${SQLSTUB_LOG:-/tmp/sqlserver-standin.log}" 2>&1 &
  for i in $(seq 1 60); do (echo > /dev/tcp/127.0.0.1/$port) 2>/dev/null && break; sleep 0.5; done
fi
(echo > /dev/tcp/127.0.0.1/$port) 2>/dev/null && echo "SQL Server stand-in on 127.0.0.1:$port"
