# Shared by test.sh and start.sh: environment and the stand-ins' start (ports from ../shared/design.md).
export MONO_IOMAP=all LANG=it_IT.UTF-8 LC_ALL=it_IT.UTF-8
export SQLSERVER_PORT=${SQLSERVER_PORT:-14330} SERVICES_URL=http://127.0.0.1:8090/
# stubs/win32: TaskKill on PATH, libwin32.so (the programs' dllmap target) on the library path
export PATH="$PWD/stubs/win32:$PATH" LD_LIBRARY_PATH="$PWD/stubs/win32${LD_LIBRARY_PATH:+:$LD_LIBRARY_PATH}"
. stubs/win32/printer.sh
build_win32() { [ stubs/win32/libwin32.so -nt stubs/win32/win32.c ] || gcc -shared -fPIC -O2 -o stubs/win32/libwin32.so stubs/win32/win32.c; }
port_open() { (exec 3<>/dev/tcp/127.0.0.1/"$1") 2>/dev/null; }
wait_port() { for _ in $(seq 1 100); do port_open "$1" && return 0; sleep 0.1; done; echo "port $1 did not open"; return 1; }
# start_standins DATADIR: starts the SQL Server and web-service stand-ins unless they already answer; PIDs go to $started
start_standins() {
  local sql=stubs/SqlServer/bin/Debug/net10.0/SqlServer.dll svc=stubs/Services/bin/Debug/net10.0/Services.dll
  if ! port_open $SQLSERVER_PORT && [ -f $sql ]; then
    mkdir -p "$1"; dotnet $sql $SQLSERVER_PORT "$1" > "$1/sqlserver.log" 2>&1 & started+=($!); wait_port $SQLSERVER_PORT
  fi
  if ! port_open 8090 && [ -f $svc ]; then
    export SERVICES_DATA=${SERVICES_DATA:-$1/services}; mkdir -p "$SERVICES_DATA"
    SQLSERVER_DATA="$1" dotnet $svc --urls $SERVICES_URL > "$1/services.log" 2>&1 & started+=($!); wait_port 8090
  fi
}
# 002 names its mail host as a literal: it is pointed at this machine (the SMTP sink of stubs/Services) where /etc/hosts is writable
point_mail_host() { grep -q smtp.dordalix.example /etc/hosts || { [ -w /etc/hosts ] && echo "127.0.0.1 smtp.dordalix.example" >> /etc/hosts; } || true; }
