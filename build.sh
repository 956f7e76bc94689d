#!/usr/bin/env bash
# Builds every part (ZenriTor.sln) and runs the Visual Basic xunit tests under Mono and Xvfb.
# Prints "N passed, N failed" at the end; exits non-zero on a build failure or a failed test.
set -u
cd "$(dirname "$0")"
dotnet build ZenriTor.sln -nologo -clp:ErrorsOnly || exit 1
runner="${NUGET_PACKAGES:-$HOME/.nuget/packages}/xunit.runner.console/2.9.3/tools/net48/xunit.console.exe"
export MONO_IOMAP=all
passed=0; failed=0
for dll in tests/*/bin/Debug/*.Tests.dll; do
    [ -e "$dll" ] || continue
    for attempt in 1 2; do
        # The runner writes to a file: a process a test leaves behind holds no pipe that this script waits on.
        log=$(mktemp)
        timeout 600 xvfb-run -a mono "$runner" "$dll" -noappdomain >"$log" 2>&1
        status=$?
        out=$(cat "$log"); rm -f "$log"
        echo "$out"
        total=$(echo "$out" | sed -n 's/.*Total: \([0-9]*\), Errors: \([0-9]*\), Failed: \([0-9]*\), Skipped: \([0-9]*\).*/\1 \2 \3 \4/p' | tail -1)
        # A runner that Mono itself aborted (libgdiplus can free a font twice) runs once more.
        if [ -n "$total" ] || ! echo "$out" | grep -q "Native Crash Reporting"; then break; fi
        echo "$dll: Mono aborted the runner; running it again"
    done
    if [ -n "$total" ]; then
        set -- $total
        passed=$((passed + $1 - $2 - $3 - $4)); failed=$((failed + $2 + $3))
    fi
    # A runner that crashed or was stopped (no summary, or a status other than 0 or 1) counts as one failure.
    if [ -z "$total" ] || [ "$status" -gt 1 ]; then echo "$dll: the runner ended with status $status"; failed=$((failed + 1)); fi
done
echo "$passed passed, $failed failed"
[ "$failed" -eq 0 ]
