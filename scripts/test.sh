#!/usr/bin/env bash
# Builds and runs the tests: a test MariaDB on 127.0.0.1:3308 (data in .db/test, schema only), then
# the xunit tests under Mono and Xvfb.
set -e
root=$(cd "$(dirname "$0")/.." && pwd)
cd "$root"
scripts/db.sh .db/test 3308 >/dev/null
export MONO_IOMAP=all
xvfb-run -a -s "-screen 0 1280x1024x24" dotnet test tests/dorveLix.Tests/dorveLix.Tests.vbproj "$@"
