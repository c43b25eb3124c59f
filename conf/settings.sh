# All ports and names used by run.sh and test.sh (sourced). Everything listens on 127.0.0.1.
PG_VER=15 PG_CLUSTER=main PG_PORT=5432
DB=physio TEST_DB=physio_test DB_USER=physio DB_PASS=physio
HTTP_PORT=8080 FCGI_PORT=9080 RUN_DIR=/tmp/physio-run                        # the running site
TEST_HTTP_PORT=8081 TEST_FCGI_PORT=9081 TEST_RUN_DIR=/tmp/physio-test        # the test instance
