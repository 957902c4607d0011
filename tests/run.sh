#!/usr/bin/env bash
# Builds the program, its stand-ins and the tests, starts the stand-ins and runs the tests under
# Mono (in Xvfb when there is no display). The last line is "N passed, N failed".
set -u
cd "$(dirname "$0")/.."
dotnet build tests/PA900ScreenEditor.Tests.vbproj -nologo -v q || exit 1
. stubs/start-standins.sh
packages=$(dotnet nuget locals global-packages --list | sed 's/^global-packages: //')
display=()
[ -z "${DISPLAY:-}" ] && display=(xvfb-run -a -s "-screen 0 1280x1024x24")
log=$(mktemp)
"${display[@]}" env LD_PRELOAD="$MODEMLINES" mono "$packages/xunit.runner.console/2.9.3/tools/net48/xunit.console.exe" \
    tests/bin/Debug/net48/PA900ScreenEditor.Tests.dll -parallel none 2>&1 | tee "$log"
read -r total errors failed skipped < <(grep -o 'Total: [0-9]*, Errors: [0-9]*, Failed: [0-9]*, Skipped: [0-9]*' "$log" | tr -dc '0-9 ' | xargs)
rm -f "$log"
failed=$(( ${failed:-1} + ${errors:-0} ))
echo "$(( ${total:-0} - failed - ${skipped:-0} )) passed, $failed failed"
[ "$failed" -eq 0 ]
