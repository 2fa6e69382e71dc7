#!/usr/bin/env bash
# Builds every project and runs all tests with nunit3-console under Mono and Xvfb.
# The last line it prints is "N passed, N failed, N skipped"; it exits non-zero on any failure.
set -eu
cd "$(dirname "$0")/.."
export MONO_IOMAP=all LANG=en_AU.UTF-8 ALSA_CONFIG_PATH="$PWD/stubs/nullsound.conf"
dotnet build -nologo -v:q -clp:ErrorsOnly GalreZa.sln
NUNIT=$(dotnet msbuild tests/Components.Tests/Components.Tests.csproj -nologo -getProperty:PkgNUnit_ConsoleRunner)/tools/nunit3-console.exe
# A throw-away HOME and copies of the test folders: the add-in keeps its settings, logs and check files in its
# base directory, so runs at the same time, or a build during a run, cannot touch each other's files.
RUN=$(mktemp -d)
mkdir "$RUN/home"
cp -r tests/Components.Tests/bin/Debug/net48 "$RUN/Components"
cp -r tests/GalreZa.Tests/bin/Debug/net48 "$RUN/GalreZa"
set +e
HOME=$RUN/home xvfb-run -a -s "-screen 0 1280x1024x24" mono "$NUNIT" --noheader --work="$RUN" --result=TestResult.xml \
  "$RUN/Components/Components.Tests.dll" "$RUN/GalreZa/GalreZa.Tests.dll"
rc=$?
cp "$RUN/TestResult.xml" . 2>/dev/null
sh ../shared/tools/nunit-summary.sh "$RUN/TestResult.xml" || [ $rc -ne 0 ] || rc=1
set -e
rm -rf "$RUN"
exit $rc
