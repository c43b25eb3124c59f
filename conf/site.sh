# Shared by run.sh and test.sh (sourced): build, PostgreSQL, start/stop one site instance.
top=$(cd "$(dirname "${BASH_SOURCE[0]}")/.." && pwd)
cd "$top" || exit 1
. conf/settings.sh

build() {
  dotnet build src -nologo -v q || exit 1
  [ -d node_modules/jquery ] || npm ci --no-audit --no-fund -s || exit 1
}
pg_su() { (cd / && runuser -u postgres -- psql -p "$PG_PORT" -qtAX -v ON_ERROR_STOP=1 "$@"); }
pg_as() { PGPASSWORD=$DB_PASS psql -h 127.0.0.1 -p "$PG_PORT" -U "$DB_USER" -qX -v ON_ERROR_STOP=1 -d "$@" >/dev/null; }
pg_up() {
  pg_ctlcluster "$PG_VER" "$PG_CLUSTER" status >/dev/null || pg_ctlcluster "$PG_VER" "$PG_CLUSTER" start || exit 1
  [ "$(pg_su -c "select 1 from pg_roles where rolname='$DB_USER'")" = 1 ] ||
    pg_su -c "create role $DB_USER login password '$DB_PASS'" || exit 1
}

# start_site SITE_DIR RUN_DIR HTTP_PORT FCGI_PORT
start_site() {
  stop_site "$2"
  mkdir -p "$2"
  sed "s|@SITE@|$1|g; s|@RUN@|$2|g; s|@TOP@|$top|g; s|@HTTP@|$3|g; s|@FCGI@|$4|g" conf/nginx.conf > "$2/nginx.conf"
  (cd "$1" || exit; MONO_IOMAP=all nohup fastcgi-mono-server4 --applications=/:"$1" --socket=tcp:127.0.0.1:"$4" \
    --logfile="$2/fastcgi.log" --loglevels=Standard > "$2/fastcgi.out" 2>&1 & echo $! > "$2/fastcgi.pid")
  nginx -q -c "$2/nginx.conf" -p "$2" || return 1
  for _ in $(seq 60); do curl -sf -o /dev/null "http://127.0.0.1:$3/SignIn.ashx" && return 0; sleep 1; done
  echo "site did not answer on port $3; see $2/fastcgi.log" >&2; return 1
}
# stop_site RUN_DIR
stop_site() {
  local f p
  for f in "$1/nginx.pid" "$1/fastcgi.pid"; do
    [ -f "$f" ] || continue
    p=$(cat "$f"); rm -f "$f"
    kill "$p" 2>/dev/null && for _ in $(seq 50); do kill -0 "$p" 2>/dev/null || break; sleep 0.2; done
  done
}
