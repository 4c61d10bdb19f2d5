#!/usr/bin/env bash
# NorviNo here: ./run.sh test builds and runs the tests; ./run.sh start starts the program.
# Both first start the project's MariaDB (its own data directory, case-insensitive table names,
# sql_mode '') on 127.0.0.1:3306 and load db/schema.sql, which is idempotent.
set -euo pipefail
cd "$(dirname "$0")"
DBDIR=${NORVINO_DBDIR:-/var/lib/norvino-mariadb}
SOCK=/run/mysqld/mysqld.sock
export MONO_IOMAP=all

db() {
  if [ "$(mariadb -uroot -N -e 'select @@lower_case_table_names' 2>/dev/null)" != "1" ]; then
    service mariadb stop >/dev/null 2>&1 || true
    mkdir -p "$DBDIR" /run/mysqld && chown mysql:mysql "$DBDIR" /run/mysqld
    if [ ! -d "$DBDIR/data/mysql" ]; then
      mariadb-install-db --user=mysql --datadir="$DBDIR/data" --lower-case-table-names=1 --skip-test-db >/dev/null
    fi
    (setsid mariadbd --no-defaults --user=mysql --datadir="$DBDIR/data" --socket=$SOCK \
      --pid-file="$DBDIR/mysqld.pid" --port=3306 --bind-address=127.0.0.1 \
      --lower-case-table-names=1 --sql-mode='' --log-error="$DBDIR/err.log" >/dev/null 2>&1 &)
    for _ in $(seq 1 60); do mariadb-admin -uroot ping >/dev/null 2>&1 && break; sleep 1; done
  fi
  # The root login that FrmDadosServer writes by default: root with its default password.
  mariadb -uroot -e "ALTER USER root@localhost IDENTIFIED VIA unix_socket OR mysql_native_password USING PASSWORD('DB_PASSWORD_PLACEHOLDER')"
  mariadb -uroot < db/schema.sql
}

case "${1:-}" in
  test)
    db
    dotnet build tests/NorviNo.Tests.vbproj -nologo -v q
    # The runner is copied beside the tests, so the program's folder (Configuracao.xml) is there.
    cp ~/.nuget/packages/xunit.runner.console/2.9.3/tools/net48/* tests/bin/Debug/net48/
    cd tests/bin/Debug/net48
    xvfb-run -a mono xunit.console.exe NorviNo.Tests.dll -parallel none -noappdomain -xml ../../results.xml
    ;;
  start)
    db
    dotnet build src/NorviNo.vbproj -nologo -v q
    if [ -n "${DISPLAY:-}" ]; then mono src/bin/Debug/net48/NorviNo.exe; else xvfb-run -a mono src/bin/Debug/net48/NorviNo.exe; fi
    ;;
  *) echo "usage: $0 test|start" >&2; exit 2 ;;
esac
