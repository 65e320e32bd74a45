#!/usr/bin/env bash
# Builds KrEditor Mini, its stand-ins (stubs/) and its tests, then runs the tests with Mono under
# a display (Xvfb where there is none). Ends with the line "N passed, N failed".
set -euo pipefail
cd "$(dirname "$0")"
dotnet build tests -nologo -v q -clp:ErrorsOnly
runner="$(dotnet nuget locals global-packages -l | sed 's/^global-packages: //')/xunit.runner.console/2.9.3/tools/net472/xunit.console.exe"
run=(mono "$runner" tests/bin/Debug/net48/KrEditorMini195.Tests.dll -parallel none -noappdomain)
if [ -z "${DISPLAY:-}" ]; then run=(xvfb-run -a -s "-screen 0 1600x1200x24" "${run[@]}"); fi
set +e
"${run[@]}" 2>&1 | tee /tmp/kreditor-tests.log
status=${PIPESTATUS[0]}
set -e
summary=$(grep -o "Total: [0-9]*, Errors: [0-9]*, Failed: [0-9]*, Skipped: [0-9]*" /tmp/kreditor-tests.log | tail -1)
read -r total errors failed skipped <<<"$(echo "$summary" | grep -o "[0-9]\+" | paste -sd' ')"
echo "$(( ${total:-0} - ${errors:-0} - ${failed:-0} - ${skipped:-0} )) passed, $(( ${failed:-0} + ${errors:-0} )) failed"
exit "$status"
