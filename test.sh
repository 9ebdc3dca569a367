#!/usr/bin/env bash
# Installs what is missing, builds everything and runs every test under Xvfb; ends with "N passed, N failed".
set -e
cd "$(dirname "$0")"
./setup.sh
source ./env.sh
out=$(mktemp)
set +e
xvfb-run -a -s "-screen 0 1280x1024x24" mono --debug "$HOME/.nuget/packages/xunit.runner.console/2.9.3/tools/net48/xunit.console.exe" \
  Tests/bin/Debug/net48/Tests.exe -parallel none -noshadow "$@" 2>&1 | tee "$out"
rc=${PIPESTATUS[0]}
set -e
line=$(grep -E "Total: [0-9]+, Errors: [0-9]+, Failed: [0-9]+" "$out" | tail -1)
total=$(sed -E 's/.*Total: ([0-9]+).*/\1/' <<<"$line"); failed=$(sed -E 's/.*Failed: ([0-9]+).*/\1/' <<<"$line"); skipped=$(sed -E 's/.*Skipped: ([0-9]+).*/\1/' <<<"$line")
echo "$((total - failed - skipped)) passed, ${failed:-0} failed"
exit $rc
