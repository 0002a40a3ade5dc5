#!/bin/sh
# Creates the role and the database of the stand-in host, then loads the host's tables (stubs/db),
# SytaVan's own tables (src/db) and the sample rows. Run as root; drops and recreates the database.
set -e
here=$(cd "$(dirname "$0")" && pwd)
root=$(cd "$here/../.." && pwd)
db=${SYTAVAN_DBNAME:-sytavan}
su postgres -c "psql -q -v ON_ERROR_STOP=1" <<SQL
DO \$\$ BEGIN
  IF NOT EXISTS (SELECT FROM pg_roles WHERE rolname = 'sytavan') THEN
    CREATE ROLE sytavan LOGIN PASSWORD 'sytavan';
  END IF;
END \$\$;
DROP DATABASE IF EXISTS $db;
CREATE DATABASE $db OWNER sytavan;
SQL
export PGPASSWORD=sytavan
for f in "$here/erp.sql" "$root/src/db/social.sql" "$here/seed.sql"; do
  psql -q -v ON_ERROR_STOP=1 -h localhost -U sytavan -d "$db" -f "$f"
done
