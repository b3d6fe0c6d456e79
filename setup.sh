#!/bin/sh
# Database setup for seltaNix: starts MariaDB, creates the database, its user and the clinic tables (run as root from the repo root).
set -e
service mariadb start
mariadb -e "CREATE DATABASE IF NOT EXISTS seltanix CHARACTER SET utf8mb4;
CREATE USER IF NOT EXISTS 'seltanix'@'localhost' IDENTIFIED BY 'seltanix';
CREATE USER IF NOT EXISTS 'seltanix'@'127.0.0.1' IDENTIFIED BY 'seltanix';
GRANT ALL PRIVILEGES ON seltanix.* TO 'seltanix'@'localhost';
GRANT ALL PRIVILEGES ON seltanix.* TO 'seltanix'@'127.0.0.1';"
mariadb seltanix < src/schema.sql
