#!/usr/bin/env bash
# bash run.sh test   installs what is needed, builds, and runs the tests on Mono under Xvfb.
# bash run.sh start  installs and builds the same way, starts the printer stand-in, and starts
#                    the program (on $DISPLAY, or on its own Xvfb screen when there is none).
set -euo pipefail
cd "$(dirname "$0")"
packages="mono-devel libmono-system-windows-forms4.0-cil xvfb xauth fonts-ipafont libsdl2-2.0-0 cups printer-driver-cups-pdf poppler-utils"
if ! dpkg -s $packages >/dev/null 2>&1; then
  apt-get update -q
  DEBIAN_FRONTEND=noninteractive apt-get install -y -q --no-install-recommends $packages
fi
export MONO_IOMAP=all
bash stubs/printer.sh
if [ -z "${DISPLAY:-}" ] || [ "${1:-}" = test ]; then
  Xvfb :77 -screen 0 1280x1600x24 -nolisten tcp >/dev/null 2>&1 &
  xvfb=$!
  trap 'kill $xvfb 2>/dev/null || true' EXIT
  export DISPLAY=:77
  sleep 1
fi
case "${1:-}" in
  test)
    dotnet build tests/tests.vbproj -c Release -nologo -v q
    log=$(mktemp)
    mono ~/.nuget/packages/xunit.runner.console/2.9.3/tools/net48/xunit.console.exe \
      tests/bin/Release/net48/tests.dll -parallel none -noshadow | tee "$log"
    sed -n 's/.*Total: \([0-9]*\), Errors: \([0-9]*\), Failed: \([0-9]*\), Skipped: \([0-9]*\).*/\1 \2 \3 \4/p' "$log" |
      awk '{ print "tests: " $1 - $2 - $3 - $4 " passed, " $2 + $3 " failed, " $4 " skipped" }' ;;
  start)
    dotnet build src/part.vbproj -c Release -nologo -v q
    mono src/bin/Release/net48/part.exe ;;
  *) echo "usage: bash run.sh test|start"; exit 2 ;;
esac
