#!/usr/bin/env bash
# Builds the program, its stand-ins and the tests, then runs the tests under Xvfb with a fresh HOME.
set -e
cd "$(dirname "$0")"
dotnet build tests/TelreLin.Tests.vbproj -nologo -v q
rm -rf tests/TestResults
home=$(mktemp -d)
HOME="$home" MONO_IOMAP=all xvfb-run -a -s "-screen 0 1280x1024x24" \
  dotnet test tests/TelreLin.Tests.vbproj --no-build --logger "trx;LogFileName=results.trx" "$@"
