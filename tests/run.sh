#!/usr/bin/env bash
# Builds the solution and runs the tests under Mono and Xvfb; ends with "N passed, N failed".
set -uo pipefail
cd "$(dirname "$0")/.."
dotnet build TorbeRa.NX.slnx -nologo -v q || exit 1
if [ -d stubs ] && [ -f stubs/build.sh ]; then bash stubs/build.sh || exit 1; fi
home=$(mktemp -d)
out=$(mktemp)
cd bin
PATH="$PWD/../stubs/opener:$PATH" HOME="$home" LANG=ja_JP.UTF-8 LC_ALL=ja_JP.UTF-8 MONO_IOMAP=all LD_LIBRARY_PATH="$PWD" \
  timeout 3000 xvfb-run -a -s "-screen 0 1600x1200x24" mono xunit.console.exe TorbeRa.Tests.dll -parallel none "$@" 2>&1 | tee "$out"
rc=${PIPESTATUS[0]}
line=$(grep -E "Total: [0-9]+" "$out" | tail -1)
rm -rf "$home" "$out"
if [ -z "$line" ]; then echo "0 passed, 1 failed"; exit 1; fi
total=$(sed -E 's/.*Total: ([0-9]+).*/\1/' <<<"$line")
errors=$(sed -E 's/.*Errors: ([0-9]+).*/\1/' <<<"$line")
failed=$(sed -E 's/.*Failed: ([0-9]+).*/\1/' <<<"$line")
skipped=$(sed -E 's/.*Skipped: ([0-9]+).*/\1/' <<<"$line")
echo "$((total - errors - failed - skipped)) passed, $((failed + errors)) failed, $skipped skipped"
exit $rc
