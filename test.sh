#!/bin/bash
# Installs what is needed, builds both programs and the tests, and runs every test.
set -e
cd "$(dirname "$0")"
bash install.sh
dotnet build tests/Tests.vbproj -c Release -nologo -v q
RUNNER=$(ls -d ~/.nuget/packages/nunit.consolerunner/3.16.3/tools/nunit3-console.exe)
cd tests/bin/Release/net48
MONO_IOMAP=all xvfb-run -a mono "$RUNNER" Tests.dll --inprocess --noresult --timeout=120000
