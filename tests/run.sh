#!/usr/bin/env bash
# Builds and runs the tests: starts the local MariaDB, and Xvfb when no DISPLAY is set.
set -eu
cd "$(dirname "$0")/.."
db/start-mariadb.sh
export MONO_IOMAP=all
if [ -z "${DISPLAY:-}" ]; then
  exec xvfb-run -a -s "-screen 0 1600x1000x24" dotnet test tests/ADUSERMANGIXVOTIA.Tests.vbproj
fi
exec dotnet test tests/ADUSERMANGIXVOTIA.Tests.vbproj
