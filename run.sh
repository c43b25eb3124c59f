#!/usr/bin/env bash
# Starts the site on 127.0.0.1 (build, PostgreSQL, fastcgi-mono-server4, nginx). `bash run.sh stop` stops it.
. "$(dirname "$0")/conf/site.sh"
[ "$1" = stop ] && { stop_site "$RUN_DIR"; exit; }
build
pg_up
[ "$(pg_su -c "select 1 from pg_database where datname='$DB'")" = 1 ] || pg_su -c "create database $DB owner $DB_USER" || exit 1
if [ "$(pg_su -d "$DB" -c "select count(*) from pg_tables where schemaname='public'")" = 0 ]; then
  pg_as "$DB" -f db/schema.sql -f db/seed.sql || exit 1
fi
start_site "$top/site" "$RUN_DIR" "$HTTP_PORT" "$FCGI_PORT" || exit 1

# Example patients from the comment at the top of db/seed.sql; the visit date is today. UserCode and
# HoCode sign the user in through the sign-in stand-in (stubs/SignIn.vb).
base=http://127.0.0.1:$HTTP_PORT today=$(date +%d/%m/%Y)
echo "Site running at $base (logs in $RUN_DIR; stop with: bash run.sh stop)"
echo "Outpatient: $base/EMR/Physiotherapy.aspx?OPIP=OP&Pt_No=P1001&DoCode=D100&VisitNo=V1&VisitDate=$today&UserCode=U1&HoCode=H1"
echo "Inpatient:  $base/EMR/Physiotherapy.aspx?OPIP=IP&Pt_No=P1002&DoCode=D100&IpNo=IP1&AdmitDate=06/01/2025&CvSlno=1&UserCode=U1&HoCode=H1"
