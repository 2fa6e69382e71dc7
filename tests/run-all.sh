#!/usr/bin/env bash
# Builds every project and runs all tests with nunit3-console under Mono and Xvfb.
# The last line it prints is "N passed, N failed, N skipped"; it exits non-zero on any failure.
set -eu
cd "$(dirname "$0")/.."
export MONO_IOMAP=all LANG=en_AU.UTF-8 ALSA_CONFIG_PATH="$PWD/stubs/nullsound.conf"
dotnet build -nologo -v:q -clp:ErrorsOnly GalreZa.sln
NUNIT=$(dotnet msbuild tests/Components.Tests/Components.Tests.csproj -nologo -getProperty:PkgNUnit_ConsoleRunner)/tools/nunit3-console.exe
TESTHOME=$(mktemp -d)
set +e
HOME=$TESTHOME xvfb-run -a -s "-screen 0 1280x1024x24" mono "$NUNIT" --noheader --result=TestResult.xml \
  tests/Components.Tests/bin/Debug/net48/Components.Tests.dll tests/GalreZa.Tests/bin/Debug/net48/GalreZa.Tests.dll
rc=$?
set -e
rm -rf "$TESTHOME"
sh ../shared/tools/nunit-summary.sh TestResult.xml
exit $rc
