#!/bin/sh
# Runs the program against the device stand-in: makes a pty pair with socat (/dev/ttyUSB90 for the
# program, /dev/ttyUSB91 for the stand-in; run as root), starts the stand-in in central mode on
# its end and the program with the modem-line shim on the other. Pick /dev/ttyUSB90 in the
# program's central settings dialog.
#   stubs/start.sh [SXMODE]   SXMODE (polled, pushed, pushed2 or dualbus) adds an SX interface
#                             stand-in on a second pair: /dev/ttyUSB92 for the program.
# Type to a stand-in with: echo 'sx 1 5 42' > $RUN/central.in  (SX: echo '0 5 42' > $RUN/sx.in)
# Their output: $RUN/central.log, $RUN/sx.log. RUN is ${TMPDIR:-/tmp}/rmx-standin.
root=$(cd "$(dirname "$0")/.." && pwd)
shim=$root/stubs/modemshim/modemshim.so
standin=$root/stubs/DeviceStandIn/bin/Debug/DeviceStandIn.exe
RUN=${TMPDIR:-/tmp}/rmx-standin
[ -f "$shim" ] || "$root/stubs/build-shim.sh" || exit 1
[ -f "$standin" ] || dotnet build "$root/stubs/DeviceStandIn/DeviceStandIn.vbproj" || exit 1
mkdir -p "$RUN"
pids=
trap 'kill $pids 2>/dev/null' EXIT INT TERM

# pair NAME MODE PROGRAM_END STANDIN_END
pair() {
    socat pty,raw,echo=0,link="$3" pty,raw,echo=0,link="$4" &
    pids="$pids $!"
    while [ ! -e "$3" ] || [ ! -e "$4" ]; do sleep 0.1; done
    rm -f "$RUN/$1.in"; mkfifo "$RUN/$1.in"
    mono "$standin" "$2" "$4" < "$RUN/$1.in" > "$RUN/$1.log" 2>&1 &
    pids="$pids $!"
    sleep 100000 > "$RUN/$1.in" &   # keeps the input pipe open between typed lines
    pids="$pids $!"
}

pair central central /dev/ttyUSB90 /dev/ttyUSB91
[ -n "$1" ] && pair sx "$1" /dev/ttyUSB92 /dev/ttyUSB93
echo "central stand-in on /dev/ttyUSB91 (program: /dev/ttyUSB90); logs and inputs in $RUN"

app=$root/002_part/src/bin/Debug/App.exe
if [ -n "$DISPLAY" ]; then
    MONO_IOMAP=all LD_PRELOAD=$shim mono "$app"
else
    MONO_IOMAP=all LD_PRELOAD=$shim xvfb-run -a mono "$app"
fi
