#!/usr/bin/env bash
# Builds every part (GARDAVAN.sln) and runs the tests under Mono and Xvfb.
# Ends with the line "N passed, N failed"; exits non-zero when the build or a test fails.
set -uo pipefail
cd "$(dirname "$0")"
dotnet build GARDAVAN.sln -nologo -v q -clp:ErrorsOnly || exit 1
export MONO_IOMAP=all PROCESSOR_ARCHITECTURE="${PROCESSOR_ARCHITECTURE:-AMD64}"
pkgs=$(dotnet nuget locals global-packages -l | sed 's/^global-packages: //')
out=$(mktemp)
# Settings (SaveSetting) go to a home of the run's own, so no other run shares them.
HOME=$(mktemp -d) timeout 1800 xvfb-run -a mono "$pkgs/xunit.runner.console/2.9.3/tools/net472/xunit.console.exe" \
    tests/GARDAVAN.Tests/bin/Debug/GARDAVAN.Tests.dll -noshadow -parallel none "$@" | tee "$out"
rc=${PIPESTATUS[0]}
sum=$(grep -E 'Total: [0-9]+' "$out" | tail -1)
total=$(sed -E 's/.*Total: ([0-9]+).*/\1/' <<<"$sum"); failed=$(sed -E 's/.*Failed: ([0-9]+).*/\1/' <<<"$sum")
errors=$(sed -E 's/.*Errors: ([0-9]+).*/\1/' <<<"$sum"); skipped=$(sed -E 's/.*Skipped: ([0-9]+).*/\1/' <<<"$sum")
echo "$((${total:-0} - ${failed:-0} - ${skipped:-0})) passed, $((${failed:-0} + ${errors:-0})) failed"
[ -n "$sum" ] && [ "$rc" -eq 0 ]
