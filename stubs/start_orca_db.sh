#!/bin/bash
# Starts the stand-in for ORCA's database server: PostgreSQL on 127.0.0.1:${ORCA_DB_PORT:-55432},
# user and database "orca", with orca_schema.sql loaded. Runs as the postgres user, data in a
# temporary folder, whose path it prints; stop it with pg_ctl -D FOLDER stop as postgres.
set -e
here=$(cd "$(dirname "$0")" && pwd)
port=${ORCA_DB_PORT:-55432}
bin=$(ls -d /usr/lib/postgresql/*/bin | tail -n 1)
data=$(mktemp -d /tmp/orca-db.XXXXXX)
chown postgres "$data"
cd /tmp
su postgres -c "$bin/initdb -D $data -U orca -A trust -E UTF8 --locale=C" > /dev/null
su postgres -c "$bin/pg_ctl -D $data -l $data/log -o '-h 127.0.0.1 -p $port -k $data' -w start" > /dev/null
su postgres -c "$bin/createdb -h 127.0.0.1 -p $port -U orca orca"
su postgres -c "$bin/psql -q -h 127.0.0.1 -p $port -U orca -d orca -v ON_ERROR_STOP=1" < "$here/orca_schema.sql"
echo "$data"
