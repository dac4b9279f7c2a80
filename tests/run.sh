#!/usr/bin/env bash
# Builds the solution and runs the tests under Mono and Xvfb, one process per test file (its class bears
# its name; each starts afresh, as the program does); ends with "N passed, N failed".
# Arguments go to the xunit runner instead (e.g. -class Tests.SyviLiaTests).
# -noappdomain: Mono 6.8 at times hung for good unloading the tests' AppDomain after they had all run.
set -uo pipefail
cd "$(dirname "$0")/.."
dotnet build TorbeRa.NX.slnx -nologo -v q || exit 1
if [ -d stubs ] && [ -f stubs/build.sh ]; then bash stubs/build.sh || exit 1; fi
if [ $# -gt 0 ]; then runs=("$*"); else
  runs=(); for f in $(grep -l -E "<(Fact|Theory)" tests/*.vb); do runs+=("-class Tests.$(basename "$f" .vb)"); done
fi
cd bin
passed=0; failed=0; skipped=0; rc=0
for r in "${runs[@]}"; do
  home=$(mktemp -d); out=$(mktemp)
  PATH="$PWD/../stubs/opener:$PATH" HOME="$home" LANG=ja_JP.UTF-8 LC_ALL=ja_JP.UTF-8 MONO_IOMAP=all LD_LIBRARY_PATH="$PWD" \
    timeout 900 xvfb-run -a -s "-screen 0 1600x1200x24" mono xunit.console.exe TorbeRa.Tests.dll -parallel none -noappdomain $r 2>&1 | tee "$out"
  [ "${PIPESTATUS[0]}" -eq 0 ] || rc=1
  line=$(grep -E "Total: [0-9]+" "$out" | tail -1)
  rm -rf "$home" "$out"
  if [ -z "$line" ]; then failed=$((failed + 1)); rc=1; continue; fi
  t=$(sed -E 's/.*Total: ([0-9]+).*/\1/' <<<"$line"); e=$(sed -E 's/.*Errors: ([0-9]+).*/\1/' <<<"$line")
  f=$(sed -E 's/.*Failed: ([0-9]+).*/\1/' <<<"$line"); s=$(sed -E 's/.*Skipped: ([0-9]+).*/\1/' <<<"$line")
  passed=$((passed + t - e - f - s)); failed=$((failed + f + e)); skipped=$((skipped + s))
done
echo "$passed passed, $failed failed, $skipped skipped"
exit $rc
