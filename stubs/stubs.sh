# Shared by start.sh and test.sh: builds and starts the stand-ins from stubs/ and stops them again.
#   stubs_start RUN SQL_PORT DEVICE...   SQL Server stand-in on 127.0.0.1:SQL_PORT with its data in
#                                        RUN/sql, one GSM modem stand-in per DEVICE (pseudo-terminal
#                                        link RUN/DEVICE, inbox RUN/DEVICE.inbox, outbox RUN/DEVICE.outbox)
#   stubs_stop                           ends the stand-ins started here, by PID
STUBS_DIR=$(cd "$(dirname "${BASH_SOURCE[0]}")" && pwd)
STUBS_PIDS=()

stubs_wait() { # file, text: waits up to 30 s for a stand-in's ready line
  for _ in $(seq 300); do grep -q "$2" "$1" 2>/dev/null && return 0; sleep 0.1; done
  echo "stand-in not ready: $2 (see $1)" >&2; return 1
}

stubs_start() {
  local run=$1 port=$2; shift 2
  mkdir -p "$run/sql" "$run/bin"
  gcc -O2 -o "$run/bin/modem" "$STUBS_DIR/Modem/modem.c" -lutil
  gcc -shared -fPIC -o "$run/bin/libptyioctl.so" "$STUBS_DIR/Modem/ptyioctl.c" -ldl
  PTYIOCTL=$run/bin/libptyioctl.so
  dotnet "$STUBS_DIR/SqlServer/bin/Release/net10.0/SqlServerStandIn.dll" "$port" "$run/sql" > "$run/sql.log" 2>&1 &
  STUBS_PIDS+=($!)
  stubs_wait "$run/sql.log" "listening on 127.0.0.1:$port"
  for dev in "$@"; do
    touch "$run/$dev.inbox"
    "$run/bin/modem" "$run/$dev" "$run/$dev.inbox" "$run/$dev.outbox" > "$run/$dev.log" 2>&1 &
    STUBS_PIDS+=($!)
    stubs_wait "$run/$dev.log" "modem ready on"
  done
}

stubs_stop() {
  [ ${#STUBS_PIDS[@]} -gt 0 ] && kill "${STUBS_PIDS[@]}" 2>/dev/null; wait 2>/dev/null; STUBS_PIDS=()
}
