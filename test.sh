#!/usr/bin/env bash
# Builds, recreates the test database from db/schema.sql, starts a test copy of the site and runs the tests.
. "$(dirname "$0")/conf/site.sh"
build
pg_up
stop_site "$TEST_RUN_DIR"
pg_su -c "drop database if exists $TEST_DB with (force)" -c "create database $TEST_DB owner $DB_USER" &&
  pg_as "$TEST_DB" -f db/schema.sql || exit 1
rm -rf "$TEST_RUN_DIR" && mkdir -p "$TEST_RUN_DIR" && cp -r site "$TEST_RUN_DIR/site" || exit 1
sed -i "s/Database=$DB;/Database=$TEST_DB;/" "$TEST_RUN_DIR/site/web.config"
start_site "$TEST_RUN_DIR/site" "$TEST_RUN_DIR" "$TEST_HTTP_PORT" "$TEST_FCGI_PORT" || exit 1
export PHYSIO_URL=http://127.0.0.1:$TEST_HTTP_PORT
dotnet test tests/App.Tests; rc=$?
stop_site "$TEST_RUN_DIR"
exit $rc
