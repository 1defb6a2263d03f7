#!/usr/bin/env bash
# Builds everything, then runs every test project under Mono and Xvfb; last line: "N passed, N failed".
cd "$(dirname "$0")"
for p in tests/*/*Tests.*proj; do
  dotnet build -nologo -clp:ErrorsOnly "$p" || { echo "0 passed, 1 failed"; exit 1; }
done
# Last, as every build of Watchman.exe needs its demo installation stamped anew.
bash build.sh || { echo "0 passed, 1 failed"; exit 1; }
# testbin/ holds a whole installation beside the tests (libwinmm.so, prt.exe, the sounds, ...).
cp -a install/. testbin/
MONO_IOMAP=all mono install/DemoSetup.exe testbin
cp -r ~/.nuget/packages/xunit.runner.console/2.9.3/tools/net48/. testbin/
passed=0; failed=0; rc=0
# -noappdomain: Mono can hang unloading the tests' AppDomain (a timer thread aborted mid-sort).
for dll in testbin/*Tests.dll; do
  # In a network namespace with only loopback: the web server's host address is then 127.0.0.1.
  unshare -n bash -c 'ip link set lo up; TZ=Asia/Kolkata MONO_IOMAP=all xvfb-run -a mono testbin/xunit.console.exe "$0" -parallel none -noshadow -noappdomain' "$dll" \
    > "testbin/$(basename "$dll").log" 2>&1 || rc=1
  cat "testbin/$(basename "$dll").log"
  line=$(grep -E "Total: [0-9]+" "testbin/$(basename "$dll").log" | tail -1)
  num() { grep -oE "$1: [0-9]+" <<<"$line" | grep -oE '[0-9]+' || echo 0; }
  t=$(num Total); f=$(num Failed); e=$(num Errors)
  [ -n "$line" ] || { t=1; f=1; e=0; }
  passed=$((passed + t - f)); failed=$((failed + f + e))
done
echo "$passed passed, $failed failed" | tee testbin/summary.txt
[ "$rc" = 0 ] && [ "$failed" = 0 ]
