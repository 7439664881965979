#!/usr/bin/env bash
# Builds the program, its stand-ins and its tests, starts the stand-in server and runs the tests
# under Mono and Xvfb; prints "N passed, N failed".
set -euo pipefail
cd "$(dirname "$0")"
dotnet build tests/SpiderPuller.Tests/SpiderPuller.Tests.vbproj -v q -nologo
dotnet build stubs/WebStub/WebStub.vbproj -v q -nologo
bash stubs/setup.sh
port=${WEBSTUB_PORT:-8321}
mono stubs/WebStub/bin/Debug/net48/WebStub.exe "$port" stubs/web stubs/certs/adwords.pfx &
stub=$!
trap 'kill $stub' EXIT
export http_proxy=http://127.0.0.1:$port PATH="$PWD/stubs:$PATH" MONO_IOMAP=all FONTCONFIG_FILE="$PWD/fonts.conf" XDG_OPEN_LOG="$PWD/stubs/opened.log"
runner=$(ls ~/.nuget/packages/xunit.runner.console/2.9.3/tools/net48/xunit.console.exe)
cd tests/SpiderPuller.Tests/bin/Debug/net48
# The runner sits beside the tests, so Application.StartupPath (SEOProjects, Help) is this folder.
cp "$(dirname "$runner")"/* .
status=0
rm -f results.xml
xvfb-run -a -s "-screen 0 1280x1024x24" mono xunit.console.exe SpiderPuller.Tests.dll -parallel none -noshadow -xml results.xml "$@" || status=$?
[ -f results.xml ] || { echo "0 passed, 1 failed"; exit 1; }
total=$(grep -o 'total="[0-9]*"' results.xml | head -1 | grep -o '[0-9]*')
failed=$(grep -o 'failed="[0-9]*"' results.xml | head -1 | grep -o '[0-9]*')
echo "$((total - failed)) passed, $failed failed"
exit $status
