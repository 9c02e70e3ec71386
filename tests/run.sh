#!/usr/bin/env bash
# Builds everything and runs all tests under Mono; ends with "N passed, N failed".
cd "$(dirname "$0")/.."
export MONO_IOMAP=all MONO_BROWSER_ENGINE=webkit
cert-sync --user stubs/Services/localhost.crt >/dev/null 2>&1  # trust the web-service stand-in's own TLS certificate
dotnet build Prinevia.sln -nologo -v q -clp:ErrorsOnly || { echo "0 passed, 1 failed (build)"; exit 1; }
RUNNER=$(ls ~/.nuget/packages/xunit.runner.console/2.9.3/tools/net472/xunit.console.exe)
pass=0; fail=0
for dll in tests/VbTests/bin/Debug/net48/VbTests.dll tests/CsTests/bin/Debug/net48/CsTests.dll; do
  log=$(mktemp)
  timeout 3000 xvfb-run -a -s "-screen 0 1280x1024x24" mono "$RUNNER" "$dll" -noshadow -parallel none "$@" 2>&1 | tee "$log" | grep -E -A4 '\[FAIL\]|Finished|Total:'
  out=$(cat "$log"); rm -f "$log"
  line=$(echo "$out" | grep -E 'Total: [0-9]+' | tail -1)
  if [ -z "$line" ]; then fail=$((fail+1)); continue; fi
  t=$(echo "$line" | sed -E 's/.*Total: ([0-9]+).*/\1/'); e=$(echo "$line" | sed -E 's/.*Errors: ([0-9]+).*/\1/')
  f=$(echo "$line" | sed -E 's/.*Failed: ([0-9]+).*/\1/'); s=$(echo "$line" | sed -E 's/.*Skipped: ([0-9]+).*/\1/')
  pass=$((pass+${t:-0}-${f:-0}-${s:-0})); fail=$((fail+${f:-0}+${e:-0}))
done
echo "$pass passed, $fail failed"
[ "$fail" -eq 0 ]
