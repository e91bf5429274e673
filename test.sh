#!/usr/bin/env bash
# Builds Employ and its tests and runs them: starts PostgreSQL (role sa, database employ) and,
# where there is no display, Xvfb.
set -euo pipefail
cd "$(dirname "$0")"
if ! pg_lsclusters 2>/dev/null | grep -q online; then pg_ctlcluster 15 main start; fi
su postgres -c "psql -tAc \"SELECT 1 FROM pg_roles WHERE rolname='sa'\"" | grep -q 1 || su postgres -c "psql -c \"CREATE ROLE sa LOGIN SUPERUSER PASSWORD 'sa'\""
su postgres -c "psql -tAc \"SELECT 1 FROM pg_database WHERE datname='employ'\"" | grep -q 1 || su postgres -c "createdb -O sa employ"
dotnet build tests/Employ.Tests.vbproj -nologo -v q -clp:ErrorsOnly
cd tests/bin/Debug/net48
if [ -z "${DISPLAY:-}" ]; then
  MONO_IOMAP=all xvfb-run -a -s "-screen 0 1280x1024x24" mono Employ.Tests.exe "$@"
else
  MONO_IOMAP=all mono Employ.Tests.exe "$@"
fi
