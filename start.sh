#!/usr/bin/env bash
# Builds SpiderPuller, starts the stand-ins from stubs/ and starts the program at its licence
# screen, in the user's display or, without one, under Xvfb.
set -euo pipefail
cd "$(dirname "$0")"
dotnet build src/SpiderPuller.vbproj -v q -nologo
dotnet build stubs/WebStub/WebStub.vbproj -v q -nologo
bash stubs/setup.sh
port=${WEBSTUB_PORT:-8321}
mono stubs/WebStub/bin/Debug/net48/WebStub.exe "$port" stubs/web stubs/certs/adwords.pfx &
stub=$!
trap 'kill $stub' EXIT
export http_proxy=http://127.0.0.1:$port PATH="$PWD/stubs:$PATH" MONO_IOMAP=all FONTCONFIG_FILE="$PWD/fonts.conf"
cd src/bin/Debug/net48
if [ -n "${DISPLAY:-}" ]; then mono SpiderPuller.exe; else xvfb-run -a -s "-screen 0 1280x1024x24" mono SpiderPuller.exe; fi
