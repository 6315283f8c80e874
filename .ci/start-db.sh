#!/bin/bash
# Starts MariaDB and a PostgreSQL 15 cluster on 127.0.0.1 (ports 3306 and 5432) and makes the
# test login cliptable/cliptable with the database cliptable_test on each. Run as root after
# `apt-get install mariadb-server`; running it again changes nothing.
set -euo pipefail

# --- MariaDB ---------------------------------------------------------------------------------
if ! mysqladmin ping --silent >/dev/null 2>&1; then
    [ -d /var/lib/mysql/mysql ] || mysql_install_db --user=mysql >/dev/null
    service mariadb start >/dev/null 2>&1 || (mkdir -p /run/mysqld && chown mysql:mysql /run/mysqld && (mysqld_safe >/dev/null 2>&1 &))
    for _ in $(seq 1 60); do mysqladmin ping --silent >/dev/null 2>&1 && break; sleep 1; done
fi
mysql -uroot <<'SQL'
CREATE DATABASE IF NOT EXISTS cliptable_test;
CREATE USER IF NOT EXISTS 'cliptable'@'localhost' IDENTIFIED BY 'cliptable';
CREATE USER IF NOT EXISTS 'cliptable'@'127.0.0.1' IDENTIFIED BY 'cliptable';
GRANT ALL PRIVILEGES ON cliptable_test.* TO 'cliptable'@'localhost';
GRANT ALL PRIVILEGES ON cliptable_test.* TO 'cliptable'@'127.0.0.1';
FLUSH PRIVILEGES;
SQL

# --- PostgreSQL 15 ---------------------------------------------------------------------------
PGBIN=/usr/lib/postgresql/15/bin
if ! "$PGBIN/pg_isready" -h 127.0.0.1 -p 5432 -q; then
    if command -v pg_ctlcluster >/dev/null; then
        pg_lsclusters -h 2>/dev/null | grep -q '^15 \+main ' || pg_createcluster 15 main >/dev/null
        pg_ctlcluster 15 main start
    else
        PGDATA=/var/lib/postgresql/15/cliptable
        if [ ! -s "$PGDATA/PG_VERSION" ]; then
            mkdir -p "$PGDATA" && chown postgres:postgres "$PGDATA"
            su postgres -c "$PGBIN/initdb -D $PGDATA -A md5 --auth-local=peer -U postgres --pwfile=<(echo postgres)" >/dev/null
        fi
        mkdir -p /var/run/postgresql && chown postgres:postgres /var/run/postgresql
        su postgres -c "$PGBIN/pg_ctl -D $PGDATA -l $PGDATA/server.log -o '-c listen_addresses=127.0.0.1 -p 5432' -w start"
    fi
    for _ in $(seq 1 60); do "$PGBIN/pg_isready" -h 127.0.0.1 -p 5432 -q && break; sleep 1; done
fi
su postgres -c "psql -q -v ON_ERROR_STOP=1" <<'SQL'
SELECT 'CREATE ROLE cliptable LOGIN PASSWORD ''cliptable'''
 WHERE NOT EXISTS (SELECT 1 FROM pg_roles WHERE rolname = 'cliptable') \gexec
SELECT 'CREATE DATABASE cliptable_test OWNER cliptable'
 WHERE NOT EXISTS (SELECT 1 FROM pg_database WHERE datname = 'cliptable_test') \gexec
SQL
echo "start-db: MariaDB on 127.0.0.1:3306 and PostgreSQL on 127.0.0.1:5432 ready (cliptable/cliptable, cliptable_test)"
