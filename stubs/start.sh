#!/usr/bin/env bash
# Starts a part of the project with the stand-ins it needs, in place of the hosts that are not here:
# CUPS with cups-pdf as the printer, the modem-line shim (modemlines.c), socat to join two
# pseudo-terminals (the program's end linked as /dev/ttyUSB0, the device stand-in's as
# /tmp/viass-device), the device stand-in and the program under Mono. What it started, but CUPS,
# ends when the program exits.
#   stubs/start.sh 001 [device settings]   part 001_VIESW; this terminal types into the device
#   stubs/start.sh 002 [device settings]   part 002_shootingmaster
#   stubs/start.sh test                    the tests, which start their own device stand-in
# Run it under xvfb-run -a where there is no display.
set -euo pipefail
here=$(cd "$(dirname "$0")" && pwd)
top=$(dirname "$here")
# The printer: CUPS with cups-pdf as the default printer; a printed page becomes a PDF in ~/PDF.
lpstat -r 2>/dev/null | grep -q "is running" || cupsd
until lpstat -r 2>/dev/null | grep -q "is running"; do sleep 0.2; done
lpstat -d 2>/dev/null | grep -q PDF || {
    lpadmin -p PDF -E -v cups-pdf:/ -P /usr/share/ppd/cups-pdf/CUPS-PDF_opt.ppd 2>/dev/null
    lpadmin -d PDF
}
mkdir -p "$here/bin"
gcc -shared -fPIC -o "$here/bin/modemlines.so" "$here/modemlines.c" -ldl
export LD_PRELOAD="$here/bin/modemlines.so" MONO_IOMAP=all
part=${1:?usage: stubs/start.sh 001|002|test [device settings]}
shift
if [ "$part" = test ]; then
    exec dotnet test "$top/tests/Tests.vbproj" "$@"
fi
case "$part" in
    001) project="$top/001_VIESW/src/VIESW.vbproj"; exe=VIESW.exe ;;
    002) project="$top/002_shootingmaster/src/shootingmaster.vbproj"; exe=shootingmaster.exe ;;
    *) echo "unknown part $part" >&2; exit 2 ;;
esac
dotnet build -v q "$project" -o "$top/bin/$part" >/dev/null
dotnet build -v q "$here/device/Device.vbproj" -o "$here/bin/device" >/dev/null
pids=()
trap 'kill "${pids[@]}" 2>/dev/null || true' EXIT
rm -f /tmp/viass-device
socat pty,raw,echo=0,link=/dev/ttyUSB0 pty,raw,echo=0,link=/tmp/viass-device &
pids+=($!)
while [ ! -e /tmp/viass-device ]; do sleep 0.1; done
mono "$here/bin/device/Device.exe" /tmp/viass-device "$@" <&0 &
pids+=($!)
cd "$top/bin/$part"
mono "$exe"
