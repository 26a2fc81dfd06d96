#!/usr/bin/env bash
# Builds every project of TaxBox.sln and runs every xunit test assembly under Mono (and Xvfb,
# since the program's forms need a display). Ends with the line "N passed, N failed".
set -u
cd "$(dirname "$0")"
export MONO_IOMAP=all
dotnet build TaxBox.sln -c Release -nologo -v q -clp:ErrorsOnly || { echo "0 passed, 1 failed"; exit 1; }
runner=$(ls ~/.nuget/packages/xunit.runner.console/2.9.3/tools/net48/xunit.console.exe)
passed=0; failed=0; status=0
for dll in tests/*/bin/Release/net48/*.Tests.dll; do
  [ -f "$dll" ] || continue
  out=$(mktemp)
  if [ -n "${DISPLAY:-}" ]; then
    mono "$runner" "$dll" -noappdomain -nologo -xml "$out" || status=1
  else
    xvfb-run -a -s "-screen 0 1280x1024x24" mono "$runner" "$dll" -noappdomain -nologo -xml "$out" || status=1
  fi
  p=$(grep -o 'passed="[0-9]*"' "$out" | head -1 | tr -dc 0-9); f=$(grep -o 'failed="[0-9]*"' "$out" | head -1 | tr -dc 0-9)
  [ -n "$p" ] || { p=0; f=1; status=1; }
  passed=$((passed + p)); failed=$((failed + f)); rm -f "$out"
done
echo "$passed passed, $failed failed"
[ "$status" = 0 ] && [ "$failed" = 0 ]
