#!/usr/bin/env bash
# Habitat: build and test, or start the stand-in host with the plugin.
#   ./build.sh test    builds everything and runs the tests (MariaDB on 127.0.0.1, see README)
#   ./build.sh start   starts MariaDB if needed, loads the host's schema and sample data, builds, starts the host
set -euo pipefail
cd "$(dirname "$0")"
export MONO_IOMAP=all
export HABITAT_DB_USER="${HABITAT_DB_USER:-habitat}" HABITAT_DB_PASSWORD="${HABITAT_DB_PASSWORD:-habitat}"
XUNIT=~/.nuget/packages/xunit.runner.console/2.9.3/tools/net48/xunit.console.exe

db_up() {
  # Habitat names some host tables in mixed case: the server must fold table names.
  cnf=/etc/mysql/mariadb.conf.d/99-habitat.cnf
  [ -f $cnf ] || { printf '[mysqld]\nlower_case_table_names=1\n' > $cnf; mysqladmin -uroot shutdown 2>/dev/null || true; sleep 2; }
  mysqladmin ping -s >/dev/null 2>&1 || { service mariadb start >/dev/null || (mysqld_safe >/dev/null 2>&1 &); sleep 5; }
  mysql -uroot -e "CREATE USER IF NOT EXISTS '$HABITAT_DB_USER'@'localhost' IDENTIFIED BY '$HABITAT_DB_PASSWORD';
    CREATE USER IF NOT EXISTS '$HABITAT_DB_USER'@'127.0.0.1' IDENTIFIED BY '$HABITAT_DB_PASSWORD';
    GRANT ALL ON *.* TO '$HABITAT_DB_USER'@'localhost'; GRANT ALL ON *.* TO '$HABITAT_DB_USER'@'127.0.0.1';"
}

case "${1:-test}" in
  test)
    dotnet build tests -v q -nologo
    out=$(mktemp)
    run=(mono "$XUNIT" tests/bin/Debug/net48/Habitat.Tests.dll -parallel none)
    [ -n "${DISPLAY:-}" ] || run=(xvfb-run -a "${run[@]}")
    set +e; "${run[@]}" 2>&1 | tee "$out"; rc=${PIPESTATUS[0]}; set -e
    grep -o 'Total: [0-9]*, Errors: [0-9]*, Failed: [0-9]*' "$out" | awk -F'[:,] *' '{print "tests: " $2-$4-$6 " passed, " $6+$4 " failed"}'
    exit "$rc" ;;
  start)
    db_up
    db="${HABITAT_DB_NAME:-labtech}"
    mysql -uroot -e "CREATE DATABASE IF NOT EXISTS $db"
    mysql -uroot "$db" < stubs/ControlCenter/host-schema.sql
    mysql -uroot "$db" < stubs/ControlCenter/sample-data.sql
    dotnet build stubs/ControlCenter -v q -nologo
    dotnet build src -v q -nologo
    # The host's log folder (C:\Program Files\LabTech\Logs under MONO_IOMAP) lands below the working folder.
    mkdir -p run && cd run
    host=(mono ../stubs/ControlCenter/bin/Debug/net48/ControlCenter.exe)
    "${host[@]}" --setup-only >/dev/null
    mysql -uroot "$db" < ../stubs/ControlCenter/sample-plugin-data.sql
    run=("${host[@]}" "${@:2}")
    [ -n "${DISPLAY:-}" ] || run=(xvfb-run -a "${run[@]}")
    exec "${run[@]}" ;;
  db) db_up ;;
esac
