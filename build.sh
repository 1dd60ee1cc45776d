#!/usr/bin/env bash
# Builds every part of the suite and runs the tests under Mono (with a virtual display for forms).
set -euo pipefail
cd "$(dirname "$0")"
export MONO_IOMAP=all
dotnet build tests/Tests.vbproj -nologo -v:q
runner=$(ls ~/.nuget/packages/xunit.runner.console/2.9.3/tools/net48/xunit.console.exe)
PATH="$PWD/stubs:$PATH" timeout 1800 xvfb-run -a -s "-screen 0 1280x1024x24" mono "$runner" bin/Tests/Tests.dll -parallel none -noshadow "$@"
