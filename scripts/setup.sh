# Sourced by start.sh and test.sh: installs what is missing (and the Debian packages given as
# arguments), starts PostgreSQL and loads the schema with its sample data (db/shopaid.sql).
set -euo pipefail
cd "$(dirname "${BASH_SOURCE[0]}")/.."
root=$(pwd)
as_root() { if [ "$(id -u)" = 0 ]; then "$@"; else sudo "$@"; fi; }

# Debian packages: Mono for the program, the rest as the caller names them.
packages="mono-complete libgdiplus postgresql $*"
if ! dpkg -s $packages >/dev/null 2>&1; then
    as_root apt-get update
    as_root env DEBIAN_FRONTEND=noninteractive apt-get install -y $packages
fi

# A socket lock left by a server that is gone stops a new one when its PID is now another
# process's, or a killed server's zombie, so it goes before the start.
lock=/var/run/postgresql/.s.PGSQL.5432.lock
if ! pg_isready -q; then
    [ -f $lock ] && ! as_root readlink "/proc/$(as_root head -1 $lock)/exe" | grep -q postgres && as_root rm -f $lock
    as_root service postgresql start
fi
pg() { as_root su postgres -c "psql -v ON_ERROR_STOP=1 -tAc \"$1\""; }
[ "$(pg "SELECT 1 FROM pg_roles WHERE rolname = 'shopaid'")" = 1 ] || pg "CREATE ROLE shopaid LOGIN PASSWORD 'shopaid'"
[ "$(pg "SELECT 1 FROM pg_database WHERE datname = 'shopaid'")" = 1 ] || pg "CREATE DATABASE shopaid OWNER shopaid"
PGPASSWORD=shopaid PGOPTIONS=--client-min-messages=warning psql -q -h localhost -U shopaid -d shopaid -v ON_ERROR_STOP=1 -f db/shopaid.sql
