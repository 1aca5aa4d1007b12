#!/bin/sh
# Creates the database (default bex), the program's user bex (password bexpass, the one
# config/DatabaseOption.txt holds encoded) and loads db/schema.sql, as root over the local socket.
# Usage: bash db/setup.sh [dbname]
set -e
DB="${1:-bex}"
HERE="$(cd "$(dirname "$0")" && pwd)"
mysql -uroot <<SQL
CREATE DATABASE IF NOT EXISTS \`$DB\` CHARACTER SET utf8mb4 COLLATE utf8mb4_general_ci;
CREATE USER IF NOT EXISTS 'bex'@'localhost' IDENTIFIED BY 'bexpass';
CREATE USER IF NOT EXISTS 'bex'@'127.0.0.1' IDENTIFIED BY 'bexpass';
GRANT ALL PRIVILEGES ON \`$DB\`.* TO 'bex'@'localhost';
GRANT ALL PRIVILEGES ON \`$DB\`.* TO 'bex'@'127.0.0.1';
FLUSH PRIVILEGES;
SQL
mysql -uroot "$DB" < "$HERE/schema.sql"
# The accounting program's database (<db>_acc) that the accounting link reads.
mysql -uroot <<SQL
CREATE DATABASE IF NOT EXISTS \`${DB}_acc\` CHARACTER SET utf8mb4 COLLATE utf8mb4_general_ci;
GRANT ALL PRIVILEGES ON \`${DB}_acc\`.* TO 'bex'@'localhost';
GRANT ALL PRIVILEGES ON \`${DB}_acc\`.* TO 'bex'@'127.0.0.1';
FLUSH PRIVILEGES;
SQL
mysql -uroot "${DB}_acc" < "$HERE/accounting.sql"
echo "database $DB ready"
