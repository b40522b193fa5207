#!/bin/bash
# The business-system database servers the tests use: Firebird 3 (Ostendo) on port 3050 with
# SYSDBA/masterkey as the program connects, and PostgreSQL (Odoo) on port 5432 with a role
# snapshot/snapshot that may create databases. "start" installs them from Debian's packages when
# missing (as root) and starts them unless they already run; "stop" stops them again.
set -e
export DEBIAN_FRONTEND=noninteractive
FBPID=/run/firebird3.0/fbguard.pid

start() {
    if [ ! -x /usr/sbin/fbguard ] || ! command -v pg_ctlcluster >/dev/null; then
        echo "firebird3.0-server shared/firebird/sysdba_password/new_password password masterkey" | debconf-set-selections
        apt-get update -qq
        apt-get install -y -qq firebird3.0-server firebird3.0-utils postgresql >/dev/null
    fi
    if ! pgrep -F "$FBPID" >/dev/null 2>&1; then
        echo "ALTER USER SYSDBA PASSWORD 'masterkey';" | su firebird -s /bin/sh -c "isql-fb -q -user SYSDBA /var/lib/firebird/3.0/system/security3.fdb" >/dev/null
        mkdir -p /run/firebird3.0 && chown firebird:firebird /run/firebird3.0
        su firebird -s /bin/sh -c "/usr/sbin/fbguard -daemon -forever -pidfile $FBPID"
    fi
    read -r ver cluster _ < <(pg_lsclusters -h | head -1)
    if [ -z "$ver" ]; then
        ver=$(ls /usr/lib/postgresql | sort -n | tail -1); cluster=main
        pg_createcluster "$ver" "$cluster" >/dev/null
    fi
    pg_ctlcluster "$ver" "$cluster" status >/dev/null 2>&1 || pg_ctlcluster "$ver" "$cluster" start
    for i in $(seq 1 50); do
        su postgres -c "psql -qtAc 'SELECT 1'" >/dev/null 2>&1 && break
        sleep 0.2
    done
    su postgres -c "psql -qtAc \"DO \\\$\\\$BEGIN IF NOT EXISTS (SELECT FROM pg_roles WHERE rolname='snapshot') THEN CREATE ROLE snapshot LOGIN CREATEDB PASSWORD 'snapshot'; END IF; END\\\$\\\$\"" >/dev/null
    for i in $(seq 1 50); do
        (exec 3<>/dev/tcp/127.0.0.1/3050) 2>/dev/null && break
        sleep 0.2
    done
}

stop() {
    if pgrep -F "$FBPID" >/dev/null 2>&1; then
        # The pid file holds the server's id; its guard (the parent) stops it on TERM.
        kill "$(ps -o ppid= -p "$(cat "$FBPID")")"
        rm -f "$FBPID"
    fi
    pg_lsclusters -h 2>/dev/null | while read -r ver cluster port status _; do
        [ "$status" = online ] && pg_ctlcluster "$ver" "$cluster" stop
    done
    true
}

case "$1" in
    start) start ;;
    stop) stop ;;
    *) echo "usage: $0 start|stop" >&2; exit 2 ;;
esac
