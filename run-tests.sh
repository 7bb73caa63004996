#!/usr/bin/env bash
# Builds the whole solution, starts the stand-ins that tests need, runs every test project
# under Mono with the xunit console runner, and ends with one line "N passed, N failed".
set -u
cd "$(dirname "$(readlink -f "$0")")"
export MONO_IOMAP=all
if ! dotnet build DalnoLix.sln -nologo -v q -clp:ErrorsOnly; then
  echo "0 passed, 1 failed"; exit 1
fi
# the preload that lets Mono's SerialPort open the simulators' ptys (README)
mkdir -p out-stubs/PtyModemLines
gcc -shared -fPIC -O2 -o out-stubs/PtyModemLines/libptymodem.so stubs/PtyModemLines/ptymodem.c -ldl || exit 1
export LD_PRELOAD=$PWD/out-stubs/PtyModemLines/libptymodem.so
# a sound device that plays nothing (the machine has no sound card; README, stubs/NullSound)
export ALSA_CONFIG_PATH=$PWD/stubs/NullSound/asound.conf
runner=$HOME/.nuget/packages/xunit.runner.console/2.9.3/tools/net48/xunit.console.exe
# the test projects that the solution lists
dlls=$(dotnet sln DalnoLix.sln list | sed -n 's#^tests/\([^/]*\)/.*#out-tests/\1/\1.dll#p')
pass=0; fail=0
# one Mono process a test assembly, so that one assembly's Windows Forms state stays its own
for dll in $dlls; do
  log=$(mktemp)
  name=$(basename "$dll" .dll)
  # Mono's X11 driver can crash the process (and a crashed process can hang): the runner itself is
  # timed out, and an assembly whose run ended before "Finished" is run once more. It runs in a
  # session of its own, written to the log and not through a pipe, so that the stand-ins a crashed
  # run left behind hold nothing open and are ended with it.
  for attempt in 1 2; do
    setsid xvfb-run -a timeout -k 10 600 mono "$runner" "$dll" -noshadow -verbose > "$log" 2>&1 &
    sid=$!; wait $sid; rc=$?
    pkill -KILL -s $sid
    cat "$log"
    grep -q "Finished: *$name\$" "$log" && break
    [ "$SECONDS" -lt 2400 ] || break   # no rerun once the run has taken 40 minutes
  done
  n=0
  while read -r t e f s; do pass=$((pass + t - e - f - s)); n=$((n + e + f)); done < <(
    sed -n 's/.*Total: *\([0-9]*\), Errors: *\([0-9]*\), Failed: *\([0-9]*\), Skipped: *\([0-9]*\).*/\1 \2 \3 \4/p' "$log" | grep -v '^$')
  if ! grep -q "Total: *[0-9]*, Errors" "$log" && grep -q "Finished: *$name\$" "$log"; then
    # Every test ran, but Mono's Windows Forms broke down while the test domain was unloaded and
    # the summary was lost: count the tests' own results.
    f=$(grep -c "\[FAIL\]" "$log"); d=$(grep -c "\[FINISHED\]" "$log")
    pass=$((pass + d - f)); n=$((n + f)); rc=0
  fi
  rm -f "$log"
  [ "$rc" -ne 0 ] && [ "$n" -eq 0 ] && n=1   # the runner itself failed
  fail=$((fail + n))
done
echo "$pass passed, $fail failed"
[ "$fail" -eq 0 ]
