#!/usr/bin/env bash
# Builds every part of the suite and runs the tests under Mono (with a virtual display for forms).
set -euo pipefail
cd "$(dirname "$0")"
export MONO_IOMAP=all
dotnet build tests/Tests.vbproj -nologo -v:q
runner=$(ls ~/.nuget/packages/xunit.runner.console/2.9.3/tools/net48/xunit.console.exe)
out=$(mktemp)
status=0
PATH="$PWD/stubs:$PATH" timeout 1800 xvfb-run -a -s "-screen 0 1280x1024x24" mono "$runner" bin/Tests/Tests.dll -parallel none -noshadow "$@" | tee "$out" || status=$?
# The plain closing line, from xunit's summary.
sed -n 's/.*Total: \([0-9]*\), Errors: \([0-9]*\), Failed: \([0-9]*\).*/\1 \2 \3/p' "$out" | tail -1 | while read -r total errors failed; do
    echo "$((total - errors - failed)) passed, $((errors + failed)) failed"
done
rm -f "$out"
exit $status
