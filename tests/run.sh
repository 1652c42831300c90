#!/usr/bin/env bash
# Builds the whole solution and runs every test project under Mono.
# Ends with one line: "N passed, N failed".
set -u
cd "$(dirname "$0")/.."
export MONO_IOMAP=all
# Mono 6.8's generic sharing now and then crashes while Entity Framework builds its conventions
# ("implement me 0xa2", SIGSEGV); without it the runs are stable.
export MONO_ENV_OPTIONS="${MONO_ENV_OPTIONS:--O=-gshared}"
dotnet build SimplyShipping.slnx -c Debug -v q -nologo || { echo "0 passed, 1 failed"; exit 1; }
runner=$(ls ~/.nuget/packages/xunit.runner.console/2.9.3/tools/net48/xunit.console.exe)
passed=0; failed=0
for dll in tests/*/bin/Debug/net48/Tests*.dll; do
  case "$dll" in *Tests.dll|*Tests.VB.dll) ;; *) continue ;; esac
  out=$(timeout 1200 xvfb-run -a mono "$runner" "$dll" -noshadow 2>&1)
  echo "$out" | grep -E "\[FAIL\]|^\s+(Assert|System\.|Expected|Actual)" | head -100
  line=$(echo "$out" | grep -E "Total: [0-9]+" | tail -1)
  if [ -z "$line" ]; then echo "$out" | tail -30; failed=$((failed + 1)); continue; fi
  total=$(echo "$line" | sed -E 's/.*Total: ([0-9]+).*/\1/')
  bad=$(echo "$line" | sed -E 's/.*Errors: ([0-9]+), Failed: ([0-9]+).*/\1 \2/' | awk '{print $1+$2}')
  passed=$((passed + total - bad)); failed=$((failed + bad))
  echo "$dll: $line"
done
echo "$passed passed, $failed failed"
[ "$failed" -eq 0 ]
