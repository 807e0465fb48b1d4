#!/usr/bin/env bash
# Builds the program and its tests, then runs every test under Mono (in Xvfb when there is no display).
set -euo pipefail
cd "$(dirname "$0")/.."
dotnet build tests/InterS30.Tests -nologo -v q
export MONO_IOMAP=all
# The runner is copied beside the program, so that Application.StartupPath is the program's folder.
out=tests/InterS30.Tests/bin/Debug/net48
cp ~/.nuget/packages/xunit.runner.console/2.9.3/tools/net48/* "$out"/
run=(mono "$out/xunit.console.exe" "$out/InterS30.Tests.dll" -noappdomain -parallel none)
if [ -z "${DISPLAY:-}" ]; then run=(xvfb-run -a -s "-screen 0 1280x1024x24 -noreset" "${run[@]}"); fi
# The summary decides: Mono may still fail while finalizing forms after it.
"${run[@]}" | tee /tmp/inters-tests.log || true
summary=$(grep -o 'Total: [0-9]*, Errors: [0-9]*, Failed: [0-9]*, Skipped: [0-9]*' /tmp/inters-tests.log | tail -1)
read -r total errors failed skipped <<<"$(echo "$summary" | tr -dc '0-9 ' | xargs)"
echo "$((total - errors - failed - skipped)) passed, $((failed + errors)) failed, $skipped skipped"
[ -n "$summary" ] && [ "$((failed + errors))" -eq 0 ]
