#!/usr/bin/env bash
# bash valbefen.sh test   builds and runs the tests (installing what is missing), prints "N passed, N failed"
# bash valbefen.sh start  builds if needed and starts the program on $DISPLAY
set -uo pipefail
cd "$(dirname "$0")"
sudo=""; [ "$(id -u)" = 0 ] || sudo=sudo
pkgs="mono-runtime libmono-system-windows-forms4.0-cil libmono-system-runtime-serialization4.0-cil libmono-system-xml-linq4.0-cil xvfb xauth"
missing=$(for p in $pkgs; do dpkg -s "$p" >/dev/null 2>&1 || echo "$p"; done)
if [ -n "$missing" ]; then
  $sudo apt-get update -qq && DEBIAN_FRONTEND=noninteractive $sudo apt-get install -y -qq $missing >/dev/null || exit 1
fi
# The program folder: the shipped files are copied in, the program's working files stay.
$sudo mkdir -p "/Program Files/valbefen" && $sudo cp sys_dir/* "/Program Files/valbefen/" || exit 1
case "${1:-}" in
  test)
    out=$(xvfb-run -a dotnet test tests/ValbeFen.Tests.vbproj 2>&1); rc=$?
    counts=$(echo "$out" | grep -E "(Passed|Failed)!" | tail -1)
    if [ -z "$counts" ]; then echo "$out" | tail -40; echo "0 passed, 0 failed"; exit 1; fi
    [ $rc -eq 0 ] || echo "$out" | grep -A 6 -E "^\s+Failed " | grep -v -E "^\s+at " | head -80
    passed=$(echo "$counts" | sed -E 's/.*Passed: *([0-9]+).*/\1/')
    failed=$(echo "$counts" | sed -E 's/.*Failed: *([0-9]+).*/\1/')
    echo "$passed passed, $failed failed"
    exit $rc ;;
  start)
    dotnet build src/ValbeFen.vbproj -v q >/dev/null || exit 1
    exec mono src/bin/Debug/net48/ValbeFen.exe ;;
  *) echo "usage: bash valbefen.sh test|start"; exit 2 ;;
esac
