#!/usr/bin/env bash
# STAND-IN for the inverters on a serial line: socat makes a pseudo-terminal pair, the program
# opens /dev/ttyUSB0 and the inverter stand-in (InverterStub) answers on /dev/ttyUSB1.
# Two drives: address 1 LANRALOR (model 30000, 1.5 kW, healthy) and address 3 KE600A
# (model 60000, 7.5 kW, fault code 18).
#   stubs/inverters.sh start   builds what is missing and starts socat and the stand-in
#   stubs/inverters.sh stop    ends them
# The program itself must run with LD_PRELOAD=stubs/bin/ptyshim.so (see ptyshim.c).
set -e
here=$(cd "$(dirname "$0")" && pwd)
bin=$here/bin
par=$here/../src
mkdir -p "$bin"
case "$1" in
start)
    "$0" stop
    [ -f "$bin/ptyshim.so" ] || gcc -shared -fPIC -O2 -o "$bin/ptyshim.so" "$here/ptyshim.c" -ldl
    [ -f "$here/InverterStub/bin/Debug/InverterStub.exe" ] || dotnet build -nologo -v q "$here/InverterStub" >/dev/null
    socat pty,raw,echo=0,link=/dev/ttyUSB0 pty,raw,echo=0,link=/dev/ttyUSB1 &
    echo $! > "$bin/socat.pid"
    for i in $(seq 50); do [ -e /dev/ttyUSB1 ] && break; sleep 0.1; done
    mono "$here/InverterStub/bin/Debug/InverterStub.exe" /dev/ttyUSB1 \
        "1:30000:1.5:0:$par/KE300_EN.par" "3:60000:7.5:18:$par/KE600_EN.par" > "$bin/inverters.log" 2>&1 &
    echo $! > "$bin/stub.pid"
    ;;
stop)
    for p in stub socat; do
        [ -f "$bin/$p.pid" ] && kill "$(cat "$bin/$p.pid")" 2>/dev/null || true
        rm -f "$bin/$p.pid"
    done
    ;;
esac
