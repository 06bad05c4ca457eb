#!/usr/bin/env bash
# Installs what is missing (Mono, Xvfb, PostgreSQL), starts PostgreSQL and creates the role and the
# databases garlaren (program) and garlaren_test (tests) with the host's and the cleaning tables.
set -euo pipefail
cd "$(dirname "$0")/.."
need=()
command -v mono >/dev/null || need+=(mono-complete)
command -v xvfb-run >/dev/null || need+=(xvfb)
command -v xauth >/dev/null || need+=(xauth)
compgen -G '/usr/lib/postgresql/*/bin/postgres' >/dev/null || need+=(postgresql)
if [ ${#need[@]} -gt 0 ]; then
  apt-get update -qq
  DEBIAN_FRONTEND=noninteractive apt-get install -y -qq "${need[@]}" >/dev/null
fi
version=$(ls /usr/lib/postgresql | sort -n | tail -n 1)
[ -d "/etc/postgresql/$version/main" ] || pg_createcluster "$version" main >/dev/null
# When nothing answers, a pid or socket file that a copied machine kept is stale: it goes before the start.
if ! pg_isready -q; then
  rm -f "/var/lib/postgresql/$version/main/postmaster.pid" /var/run/postgresql/.s.PGSQL.5432*
  pg_ctlcluster --skip-systemctl-redirect "$version" main start
fi
sql() { su postgres -c "psql -qtAX -v ON_ERROR_STOP=1 $*"; }
[ "$(sql "-c \"SELECT 1 FROM pg_roles WHERE rolname='garlaren'\"")" = 1 ] ||
  sql "-c \"CREATE ROLE garlaren LOGIN PASSWORD 'garlaren'\""
for db in garlaren garlaren_test; do
  [ "$(sql "-c \"SELECT 1 FROM pg_database WHERE datname='$db'\"")" = 1 ] && continue
  sql "-c \"CREATE DATABASE $db OWNER garlaren\""
  cat stubs/db/host.sql src/Reinigungsmanagement/Reinigungsmanagement.sql |
    PGPASSWORD=garlaren psql -qX -v ON_ERROR_STOP=1 -h localhost -U garlaren -d "$db" >/dev/null
done
