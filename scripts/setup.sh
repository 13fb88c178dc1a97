#!/usr/bin/env bash
# Installs what the page needs from Debian's packages, starts PostgreSQL on 127.0.0.1
# and creates the database "cas" with the schema of src/App_Data. Running it again does no harm.
set -euo pipefail
cd "$(dirname "$0")/.."

packages="curl mono-runtime mono-fastcgi-server4 libmono-system-web4.0-cil libmono-system-web-extensions4.0-cil nginx-light postgresql libjs-jquery libjs-jquery-ui"
if ! dpkg -s $packages >/dev/null 2>&1; then
    apt-get update -q
    DEBIAN_FRONTEND=noninteractive apt-get install -y -q $packages
fi

cluster=$(pg_lsclusters -h | awk 'NR==1 {print $1" "$2}')
echo "listen_addresses = '127.0.0.1'" > "/etc/postgresql/${cluster/ //}/conf.d/listen.conf"
pg_ctlcluster $cluster status >/dev/null 2>&1 || pg_ctlcluster $cluster start

as_postgres() { su postgres -c "psql -v ON_ERROR_STOP=1 -qtAc \"$1\""; }
[ "$(as_postgres "SELECT 1 FROM pg_roles WHERE rolname = 'cas'")" = 1 ] || as_postgres "CREATE ROLE cas LOGIN PASSWORD 'cas'"
[ "$(as_postgres "SELECT 1 FROM pg_database WHERE datname = 'cas'")" = 1 ] || as_postgres "CREATE DATABASE cas OWNER cas"
PGPASSWORD=cas psql -v ON_ERROR_STOP=1 -q -h 127.0.0.1 -U cas -d cas -f src/App_Data/schema.sql
