#!/bin/bash
# Installs what RegWeighing and its tests need (Debian), builds them, starts the test database and
# runs all tests under Xvfb. Ends with a line "N passed, N failed".
set -eo pipefail
cd "$(dirname "$0")"
export DEBIAN_FRONTEND=noninteractive
apt-get update -q >/dev/null
apt-get install -y -q mono-devel libmono-system-windows-forms4.0-cil xvfb xauth mariadb-server socat gcc >/dev/null
dotnet build tests 2>&1 | tail -n 3
gcc -shared -fPIC -o stubs/scale/ptyshim.so stubs/scale/ptyshim.c -ldl
bash stubs/db.sh regweighing_test
export REGWEIGHING_DB="Server=localhost;Database=regweighing_test;User ID=regweighing;Password=regweighing"
cd tests/bin/Debug/net48
# The runner runs from here, so Application.StartupPath (licence, keyfile, log) is this folder.
cp "$(dotnet nuget locals global-packages -l | sed 's/^global-packages: //')"/xunit.runner.console/2.9.3/tools/net472/* .
rm -rf keyfile.cry licence.cry log COM*
set +e
MONO_IOMAP=all LANG=cs_CZ.UTF-8 timeout 1200 xvfb-run -a -s "-screen 0 1280x800x24" env LD_PRELOAD="$PWD/../../../../stubs/scale/ptyshim.so" \
  mono xunit.console.exe RegWeighing.Tests.dll -noappdomain -parallel none 2>&1 | tee ../../../../test.log
status=${PIPESTATUS[0]}
set -e
sed -nE 's/.*Total: ([0-9]+), Errors: ([0-9]+), Failed: ([0-9]+), Skipped: ([0-9]+).*/\1 \2 \3 \4/p' ../../../../test.log |
  awk '{ print $1 - $2 - $3 - $4 " passed, " $2 + $3 " failed" }'
exit "$status"
