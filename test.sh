#!/usr/bin/env bash
# Builds the program and its tests and runs them under Mono on an Xvfb display of their own:
# first the tests that need the catalog out of reach, then, with the catalog server up, the rest.
# Closes with the line "N passed, N failed".
cd "$(dirname "$0")" || exit 2
source stubs/setup.sh
dotnet build -nologo -v q -clp:"ErrorsOnly;NoSummary" tests || exit 1
out=$PWD/tests/bin
rm -f "$out/display"
Xvfb -displayfd 3 -screen 0 1600x1000x24 3>"$out/display" 2>/dev/null &
xvfb_pid=$!
trap 'stop_server; kill $xvfb_pid' EXIT
until [ -s "$out/display" ]; do sleep 0.1; done
export DISPLAY=:$(cat "$out/display")
runner=$(dotnet nuget locals global-packages -l | sed 's/^[^:]*: //')xunit.runner.console/2.9.3/tools/net48/xunit.console.exe
run() { mono "$runner" "$out/Debug/net48/Tests.dll" -noappdomain -parallel none -xml "$@"; }
set +e
rm -f "$out"/*.xml
run "$out/offline.xml" -trait Catalog=offline
start_server || exit 1
run "$out/online.xml" -notrait Catalog=offline
# A run that wrote no report (the runner died) counts as one failure.
sum() { for f in "$out"/offline.xml "$out"/online.xml; do grep -so "<assembly [^>]* $1=\"[0-9]*" "$f" || echo "$2"; done |
  grep -o '[0-9]*$' | awk '{ s += $1 } END { print s + 0 }'; }
passed=$(sum passed 0) failed=$(( $(sum failed 1) + $(sum errors 0) ))
echo "$passed passed, $failed failed"
[ "$failed" = 0 ] && [ "$passed" -gt 0 ]
