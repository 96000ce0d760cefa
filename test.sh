#!/usr/bin/env bash
# Builds the solution, starts the SQL Server and web stand-ins on free loopback ports, runs both
# test assemblies under Mono on an Xvfb display of its own and stops the stand-ins.
# Last line: "N passed, N failed"; exits non-zero on any failure. Arguments go to the xunit runner
# (e.g. -class SelbeNor.Tests.RenveDexTests).
set -u
cd "$(dirname "$0")"
dotnet build SelbeNor.sln -nologo -v q || { echo "0 passed, 1 failed"; exit 1; }
. ./stubs/standins.sh
start_standins
trap stop_standins EXIT
for d in tests/SelbeNor.Tests/bin/Debug tests/SelbeNorC.Tests/bin/Debug; do point_config_at_standin "$d"; done

# The runner runs from the test folder in the tests' own domain, so that AppDomain.BaseDirectory is
# the exe folder (with its trailing separator) as in the programs.
runner="$(dotnet nuget locals global-packages -l | sed 's/^global-packages: //')/xunit.runner.console/2.9.3/tools/net472"
results=$(mktemp -d)
# A display of its own: Xvfb picks a free number and writes it once it is ready.
Xvfb -displayfd 3 -screen 0 1280x1024x24 3>"$results/display" 2>/dev/null &
xvfb_pid=$!
trap 'stop_standins; kill $xvfb_pid 2>/dev/null' EXIT
for _ in $(seq 1 100); do [ -s "$results/display" ] && break; sleep 0.1; done
export DISPLAY=":$(cat "$results/display")"
status=0
for t in tests/SelbeNor.Tests/bin/Debug/SelbeNor.Tests.dll tests/SelbeNorC.Tests/bin/Debug/SelbeNorC.Tests.dll; do
  cp "$runner"/xunit.* "$(dirname "$t")/"
  mono "$(dirname "$t")/xunit.console.exe" "$t" -noshadow -appdomains denied -parallel none -xml "$results/$(basename "$t").xml" "$@" || status=1
done
passed=0; failed=0
for x in "$results"/*.xml; do
  [ -f "$x" ] || continue
  p=$(grep -o '<assembly [^>]*' "$x" | grep -o ' passed="[0-9]*"' | grep -o '[0-9]*')
  f=$(grep -o '<assembly [^>]*' "$x" | grep -o ' failed="[0-9]*"' | grep -o '[0-9]*')
  passed=$((passed + ${p:-0})); failed=$((failed + ${f:-0}))
done
rm -rf "$results"
[ "$failed" -eq 0 ] && [ "$passed" -gt 0 ] || status=1
echo "$passed passed, $failed failed"
exit $status
