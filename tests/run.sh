#!/usr/bin/env bash
# Builds GLCHRTDETL and its tests and runs them under Mono against a MariaDB database made from
# db/schema.sql; starts MariaDB, and Xvfb with a window manager (openbox), where they aren't running.
set -e
cd "$(dirname "$0")/.."
pgrep -x mariadbd >/dev/null || service mariadb start >/dev/null
mysql -e "CREATE USER IF NOT EXISTS 'glchrtdetl'@'localhost' IDENTIFIED BY 'glchrtdetl';
  GRANT ALL ON glchrtdetl_test.* TO 'glchrtdetl'@'localhost';
  DROP DATABASE IF EXISTS glchrtdetl_test; CREATE DATABASE glchrtdetl_test;"
mysql glchrtdetl_test < db/schema.sql
if [ -z "$DISPLAY" ]; then
  export DISPLAY=:99
  pgrep -x Xvfb >/dev/null || { Xvfb :99 -screen 0 1600x1000x24 >/dev/null 2>&1 & sleep 2; }
  pgrep -x openbox >/dev/null || { openbox >/dev/null 2>&1 & sleep 1; }
fi
dotnet build tests/GLCHRTDETL.Tests.vbproj -nologo -v q
export MONO_IOMAP=all
set +e
mono "${NUGET_PACKAGES:-$HOME/.nuget/packages}"/xunit.runner.console/2.9.3/tools/net48/xunit.console.exe \
  tests/bin/Debug/net48/GLCHRTDETL.Tests.dll -noshadow -parallel none | tee /tmp/glchrtdetl-tests.log
status=${PIPESTATUS[0]}
awk '/Total:/ { gsub(",", ""); for (i = 1; i <= NF; i++) { if ($i == "Total:") t = $(i+1); if ($i == "Errors:") e = $(i+1); if ($i == "Failed:") f = $(i+1); if ($i == "Skipped:") s = $(i+1) } }
  END { if (t == "") { print "0 passed, 1 failed"; exit } print t - f - e - s " passed, " f + e " failed" }' /tmp/glchrtdetl-tests.log
exit $status
