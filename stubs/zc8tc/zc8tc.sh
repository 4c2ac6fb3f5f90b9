#!/usr/bin/env bash
# Stand-in serial line and ZC8TC device. socat makes a pseudo-terminal pair: the program's end is
# linked as /dev/ttyUSB0 (ZC8TC_PORT), the device's end as /dev/ttyZC8TC, where the stand-in device
# answers. Both run with the serial shim preloaded. Linking in /dev needs root.
#   zc8tc.sh start [address [register=value ...]]   builds the shim and the stand-in, starts both
#   zc8tc.sh stop                                    stops them
#   zc8tc.sh shim                                    prints the shim's path, for LD_PRELOAD
set -e
here=$(cd "$(dirname "$0")" && pwd)
port=${ZC8TC_PORT:-/dev/ttyUSB0}
device=/dev/ttyZC8TC
shim=$here/obj/ttyshim.so
pids=$here/obj/pids

stop() {
    [ -f "$pids" ] && kill $(cat "$pids") 2>/dev/null || true
    rm -f "$pids"
}

case "$1" in
start)
    stop
    mkdir -p "$here/obj"
    gcc -shared -fPIC -o "$shim" "$here/ttyshim.c" -ldl
    dotnet build "$here/zc8tc.vbproj" -nologo -v q -o "$here/bin" >/dev/null
    socat pty,raw,echo=0,link="$port" pty,raw,echo=0,link="$device" &
    echo $! > "$pids"
    for i in $(seq 50); do [ -e "$port" ] && [ -e "$device" ] && break; sleep 0.1; done
    # register 0 is the device id (28), register 1 the firmware release
    LD_PRELOAD=$shim mono "$here/bin/zc8tc.exe" "$device" "${2:-1}" 0=28 1=100 "${@:3}" &
    echo $! >> "$pids"
    sleep 2
    ;;
stop)
    stop
    ;;
shim)
    echo "$shim"
    ;;
esac
