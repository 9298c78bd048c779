#!/bin/bash
# Part of the SQL Server Compact stand-in: the database the stand-in hands on to. Starts this
# machine's MariaDB if it is not running, makes the database (default regweighing, or $1) and its
# login, and creates from src/database.sql the tables that are missing.
set -e
db=${1:-regweighing}
if ! mysqladmin ping >/dev/null 2>&1; then
  service mariadb start >/dev/null
fi
mariadb -e "CREATE DATABASE IF NOT EXISTS $db CHARACTER SET utf8mb4 COLLATE utf8mb4_general_ci;
  CREATE USER IF NOT EXISTS 'regweighing'@'localhost' IDENTIFIED BY 'regweighing';
  GRANT ALL ON $db.* TO 'regweighing'@'localhost';"
mariadb "$db" < "$(dirname "$0")/../src/database.sql"
