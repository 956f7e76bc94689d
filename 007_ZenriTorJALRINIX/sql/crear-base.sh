#!/usr/bin/env bash
# Creates the JALRINIX company database on the local MariaDB from the SQL files beside this script:
# starts MariaDB if it is not running, (re)creates the database and its user, loads schema and seed.
# Usage: bash crear-base.sh            (database jalrinix, user jalrinix / jalrinix)
# Env:   JALRINIX_DB, JALRINIX_USER, JALRINIX_PASS to use other names.
# Connection string for the programs and tests:
#   Server=127.0.0.1;Port=3306;Database=jalrinix;Uid=jalrinix;Pwd=jalrinix;SslMode=None
set -euo pipefail
cd "$(dirname "$0")"
DB="${JALRINIX_DB:-jalrinix}"
USR="${JALRINIX_USER:-jalrinix}"
PAS="${JALRINIX_PASS:-jalrinix}"

if ! mariadb-admin ping >/dev/null 2>&1; then
  service mariadb start >/dev/null 2>&1 || { mysqld_safe --user=mysql >/dev/null 2>&1 & }
  for _ in $(seq 1 30); do mariadb-admin ping >/dev/null 2>&1 && break; sleep 1; done
fi

mariadb <<SQL
DROP DATABASE IF EXISTS \`$DB\`;
CREATE DATABASE \`$DB\` DEFAULT CHARACTER SET utf8mb4 COLLATE utf8mb4_general_ci;
CREATE USER IF NOT EXISTS '$USR'@'127.0.0.1' IDENTIFIED BY '$PAS';
CREATE USER IF NOT EXISTS '$USR'@'localhost' IDENTIFIED BY '$PAS';
ALTER USER '$USR'@'127.0.0.1' IDENTIFIED BY '$PAS';
ALTER USER '$USR'@'localhost' IDENTIFIED BY '$PAS';
GRANT ALL PRIVILEGES ON \`$DB\`.* TO '$USR'@'127.0.0.1';
GRANT ALL PRIVILEGES ON \`$DB\`.* TO '$USR'@'localhost';
FLUSH PRIVILEGES;
SQL

for f in [0-9][0-9]-*.sql; do
  mariadb --default-character-set=utf8mb4 "$DB" < "$f"
done
echo "Database $DB ready: Server=127.0.0.1;Port=3306;Database=$DB;Uid=$USR;Pwd=$PAS;SslMode=None"
