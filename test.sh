#!/usr/bin/env bash
# Builds everything and runs all tests under Xvfb. Each test assembly runs from its own folder, so
# that the programs find their data files beside Application.StartupPath.
cd "$(dirname "$0")"
dotnet build Samples.sln -nologo -v q -clp:ErrorsOnly || exit 1
export MONO_IOMAP=all
passed=0 failed=0
for dll in tests/*/bin/Debug/net48/*.Tests.dll; do
  summary=$(cd "$(dirname "$dll")" && timeout 1200 xvfb-run -a sh -c 'openbox & sleep 1; exec mono xunit.console.exe "$0" -noshadow' "$(basename "$dll")" | tee /dev/stderr | grep -E '^ +[^ ]+ +Total: ')
  total=$(sed -E 's/.*Total: ([0-9]+).*/\1/' <<<"$summary")
  bad=$(sed -E 's/.*Errors: ([0-9]+), Failed: ([0-9]+).*/\1+\2/' <<<"$summary")
  [ -n "$total" ] || bad=1 total=1
  failed=$((failed + bad)) passed=$((passed + total - (bad)))
done
echo "$passed passed, $failed failed"
[ "$failed" -eq 0 ]
