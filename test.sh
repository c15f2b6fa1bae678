#!/usr/bin/env bash
# Builds the program, its stand-ins and the tests, then runs the tests under Xvfb with a fresh HOME.
# The web-service tests run in a test process of their own: Mono's web requests can spin when they
# share one process with the window tests.
set -e
cd "$(dirname "$0")"
dotnet build tests/TelreLin.Tests.vbproj -nologo -v q
rm -rf tests/TestResults
run() {
  HOME="$(mktemp -d)" MONO_IOMAP=all timeout 1200 xvfb-run -a -s "-screen 0 1280x1024x24" \
    dotnet test tests/TelreLin.Tests.vbproj --no-build --logger "trx;LogFileName=$1.trx" --filter "$2"
}
rc=0
run vendor "FullyQualifiedName~VendorServerTests" || rc=1
run results "FullyQualifiedName!~VendorServerTests" || rc=1
exit $rc
