#!/usr/bin/env bash
# Stand-in for the host's database server and install: starts MariaDB on this machine, creates the
# database (nationalaccounts, or the name given) and its user, and loads the host's schema (stubs/host.sql) and the project's (db/schema.sql).
set -euo pipefail
here=$(cd "$(dirname "$0")" && pwd)
db=${1:-nationalaccounts}
# The screens' SQL names tables in any case, as the host's server allowed.
conf=/etc/mysql/mariadb.conf.d/60-nationalaccounts.cnf
if [ ! -f "$conf" ]; then
  printf '[mysqld]\nlower_case_table_names=1\n' > "$conf"
  mysqladmin --protocol=socket shutdown >/dev/null 2>&1 || true
  sleep 2
fi
if ! mysqladmin --protocol=socket ping >/dev/null 2>&1; then
  mkdir -p /run/mysqld && chown mysql:mysql /run/mysqld 2>/dev/null || true
  (mysqld_safe --user=mysql >/dev/null 2>&1 &)
  for _ in $(seq 60); do mysqladmin --protocol=socket ping >/dev/null 2>&1 && break; sleep 1; done
fi
mysql --protocol=socket <<SQL
DROP DATABASE IF EXISTS \`$db\`;
CREATE DATABASE \`$db\`;
CREATE USER IF NOT EXISTS 'na'@'localhost' IDENTIFIED BY 'na';
CREATE USER IF NOT EXISTS 'na'@'127.0.0.1' IDENTIFIED BY 'na';
GRANT ALL ON *.* TO 'na'@'localhost';
GRANT ALL ON *.* TO 'na'@'127.0.0.1';
SQL
mysql --protocol=socket "$db" < "$here/host.sql"
mysql --protocol=socket "$db" < "$here/../db/schema.sql"
# The host's install that the screens read: its registry key (Mono keeps LocalMachine in files under
# MONO_REGISTRY_PATH or /etc/mono/registry: a lower-case folder a key, its values in values.xml) with
# ParentDirectory and Version, and solinst.cfg in that directory.
hostdir=/opt/host-erp
key="${MONO_REGISTRY_PATH:-/etc/mono/registry}/LocalMachine/software/microsoft/dynamicssl"
mkdir -p "$key" "$hostdir"
printf '<values>\n<value name="ParentDirectory"\ntype="string">%s</value>\n<value name="Version"\ntype="string">6.0</value>\n</values>\n' "$hostdir" > "$key/values.xml"
printf '[Version]\n6.0\n' > "$hostdir/solinst.cfg"
