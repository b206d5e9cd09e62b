#!/usr/bin/env bash
# Builds every part and the example, and runs the tests under Mono, in Xvfb with a window manager (openbox),
# which minimising a window needs. The runner gets a new home folder, so no file-dialog folder that an
# earlier run left in ~/.mono is read back.
set -eo pipefail
cd "$(dirname "$0")/.."
dotnet build tests/Tests.vbproj -v q -nologo
dotnet build example/Example.vbproj -v q -nologo
export MONO_IOMAP=all
HOME=$(mktemp -d) xvfb-run -a -s "-screen 0 1280x1024x24" sh -c 'openbox >/dev/null 2>&1 & sleep 1; exec timeout 1200 mono "$0" "$1"' \
  ~/.nuget/packages/xunit.runner.console/2.9.3/tools/net48/xunit.console.exe "$PWD/tests/bin/Debug/net48/Tests.dll"
