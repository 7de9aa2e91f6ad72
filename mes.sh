#!/bin/bash
# One command for each step: ./mes.sh install | build | db | test | start | cntsvr | restore
# The install folder is bin/ (programs, sysPublic.dll, libkernel32.so, AppSet.ini; screens in bin/dll).
set -euo pipefail
cd "$(dirname "$0")"
export MONO_IOMAP=all PATH="$PWD/bin:$PATH"
PGDB=${PGDB:-mes} PGUSER_MES=${PGUSER_MES:-mes} PGPASS_MES=${PGPASS_MES:-mes}
SQLSERVER_PORT=${SQLSERVER_PORT:-1433}

install() {  # the Debian packages the build, the programs and the tests need
  command -v mono >/dev/null && command -v xvfb-run >/dev/null && command -v pg_ctlcluster >/dev/null && return
  apt-get update -qq
  DEBIAN_FRONTEND=noninteractive apt-get install -y -qq mono-complete xvfb xauth postgresql >/dev/null
}

build() {
  dotnet build MES.sln -nologo -v q
  cc -shared -fPIC -O2 -o bin/libkernel32.so stubs/kernel32/kernel32.c
  chmod +x bin/net.exe
  mkdir -p bin/dll bin/rpt
  if [ -d rpt ]; then cp rpt/*.xls bin/rpt/; fi
}

db() {  # PostgreSQL, the MES database from database/ (anew with "fresh", else only when missing), the stand-in
  pg_ctlcluster 15 main start 2>/dev/null || true
  su postgres -c "psql -qc \"do \\\$\\\$ begin if not exists (select from pg_roles where rolname='$PGUSER_MES') then create role $PGUSER_MES login password '$PGPASS_MES' createdb; end if; alter role $PGUSER_MES createdb; end \\\$\\\$\""
  if [ "${1:-}" = fresh ] || ! su postgres -c "psql -lqt" | cut -d'|' -f1 | grep -qw "$PGDB"; then
    su postgres -c "dropdb --if-exists -f $PGDB && createdb -E UTF8 -T template0 -O $PGUSER_MES $PGDB"
    for f in database/*.sql; do PGPASSWORD=$PGPASS_MES psql -q -v ON_ERROR_STOP=1 -h 127.0.0.1 -U $PGUSER_MES -d $PGDB -f "$f"; done
  fi
  if ! (echo > /dev/tcp/127.0.0.1/$SQLSERVER_PORT) 2>/dev/null; then
    setsid nohup dotnet stubs/SqlServer/bin/Debug/net10.0/SqlServer.dll $SQLSERVER_PORT > bin/sqlserver.log 2>&1 &
    for i in $(seq 50); do (echo > /dev/tcp/127.0.0.1/$SQLSERVER_PORT) 2>/dev/null && break; sleep 0.2; done
  fi
}

test() {  # each test class in its own Mono process: libgdiplus now and then aborts on a font, and costs one retry
  build; db fresh
  cp ~/.nuget/packages/xunit.runner.console/2.9.3/tools/net48/* bin/
  local filters=("$@")
  [ $# -gt 0 ] || filters=($(sed -n 's/^Public Class \(\w*Test\)\r\?$/-class MES.Tests.\1/p' tests/*.vb))
  : > bin/test.log
  for ((i = 0; i < ${#filters[@]}; i += 2)); do
    for try in 1 2; do
      xvfb-run -a timeout -s KILL 600 mono bin/xunit.console.exe bin/MES.Tests.dll -noappdomain -parallel none -noshadow \
        "${filters[@]:i:2}" > bin/run.log 2>&1 || true
      grep -q 'Total:' bin/run.log && break
    done
    cat bin/run.log >> bin/test.log
    grep -E '\[FAIL\]|Total:' bin/run.log || echo "   ${filters[*]:i:2}: no result"
  done
  grep -vE '^\s+at |System error 53|network path' bin/test.log | grep -A6 '\[FAIL\]' || true
  sed -n 's/.*Total: \([0-9]*\), Errors: \([0-9]*\), Failed: \([0-9]*\), Skipped: \([0-9]*\).*/\1 \2 \3 \4/p' bin/test.log |
    awk -v n=$((${#filters[@]} / 2)) '{t+=$1; f+=$2+$3; s+=$4; r++} END {f+=n-r; printf "%d passed, %d failed, %d skipped\n", t-f-s+n-r, f, s; exit (f>0)}'
}

start()   { build; db; mono bin/MES.exe; }
cntsvr()  { build; mono bin/CntSvr.exe; }
restore() { build; mono bin/RestoreDatabase.exe; }

"${@:-build}"
