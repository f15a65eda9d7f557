#!/usr/bin/env bash
# Starts a throwaway PostgreSQL cluster standing in for ORCA's database server, on 127.0.0.1 only
# (port ORCA_PORT, 15432 unless set), with user and database orca loaded from stubs/orca.sql.
# Each run begins afresh. Run as root (the cluster runs as the postgres user).
set -e
port=${ORCA_PORT:-15432}
dir=/tmp/orca-pg
bin=$(ls -d /usr/lib/postgresql/*/bin | tail -n 1)
as_pg() { runuser -u postgres -- "$@"; }
[ -f $dir/postmaster.pid ] && as_pg "$bin/pg_ctl" -D $dir -m fast stop >/dev/null || true
rm -rf $dir && mkdir -p $dir && chown postgres $dir
as_pg "$bin/initdb" -D $dir -U postgres -E UTF8 --no-locale --auth=trust >/dev/null
as_pg "$bin/pg_ctl" -D $dir -l $dir/log -w -o "-c listen_addresses=127.0.0.1 -p $port -k /tmp" start >/dev/null
as_pg psql -h 127.0.0.1 -p $port -U postgres -qc "CREATE USER orca" -c "CREATE DATABASE orca OWNER orca"
PGCLIENTENCODING=UTF8 as_pg psql -h 127.0.0.1 -p $port -U orca -d orca -q -v ON_ERROR_STOP=1 -f "$(dirname "$0")/orca.sql"
