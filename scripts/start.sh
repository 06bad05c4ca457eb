#!/usr/bin/env bash
# Starts the host stand-in with GarlaRen on the sample plan (argument: another plan file).
set -euo pipefail
cd "$(dirname "$0")/.."
bash scripts/setup.sh
export GARLAREN_DB="${GARLAREN_DB:-Host=localhost;Database=garlaren;Username=garlaren;Password=garlaren}"
if [ "$(PGPASSWORD=garlaren psql -qtAX -h localhost -U garlaren -d garlaren -c 'SELECT COUNT(*) FROM ixUser')" = 0 ]; then
  PGPASSWORD=garlaren psql -qX -v ON_ERROR_STOP=1 -h localhost -U garlaren -d garlaren -f stubs/sample/sample.sql >/dev/null
fi
dotnet build stubs/Host/Host.vbproj -nologo -v q -c Release -o build/host >/dev/null
export MONO_IOMAP=all
run=(mono build/host/Host.exe "${1:-stubs/sample/123456-789_EG.xml}")
if [ -z "${DISPLAY:-}" ]; then run=(xvfb-run -a "${run[@]}"); fi
exec "${run[@]}"
