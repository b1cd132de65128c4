#!/usr/bin/env bash
# Builds the program and its tests, then runs every test under Mono and Xvfb; the last line is
# "N passed, N failed". The trial-server stand-in answers through http_proxy while they run.
set -u
cd "$(dirname "$0")"
bash ../.ci/printer > /dev/null 2>&1
dotnet build Tests.vbproj -v q -nologo || exit 1
out=bin/Debug/net48
log=$(mktemp)
port=${TRIAL_PORT:-18642}
mono $out/TrialServer.exe $port > /dev/null 2>&1 &
server=$!
trap 'kill $server 2>/dev/null' EXIT
# Printed PDFs land in the user's own ~/PDF; the run itself gets a HOME of its own, so that the
# settings the tests write (Mono keeps HKCU under HOME) stay apart from the user's.
export PDF_DIR="$(getent passwd "$(id -u)" | cut -d: -f6)/PDF"
export HOME=$(mktemp -d)
export MONO_IOMAP=all http_proxy=http://127.0.0.1:$port
xvfb-run -a -s "-screen 0 1280x1024x24" mono $out/xunit.console.exe $out/Tests.dll -noappdomain -parallel none "$@" > "$log" 2>&1 &
run=$!
tail -n +1 -f --pid=$run "$log" &
shown=$!
# At exit, Mono sometimes crashes in libgdiplus while finalizing fonts and then hangs in its crash
# report: the summary decides, and the run gets 30 s to end once it is written.
while kill -0 $run 2>/dev/null && ! grep -q "=== TEST EXECUTION SUMMARY" "$log"; do sleep 1; done
for i in $(seq 30); do kill -0 $run 2>/dev/null && sleep 1; done
pkill -KILL -f "^mono $out/xunit.console.exe"
wait $run $shown
errors=$(grep -oE 'Errors: [0-9]+' "$log" | tail -1 | grep -oE '[0-9]+')
total=$(grep -oE 'Total: [0-9]+' "$log" | tail -1 | grep -oE '[0-9]+')
failed=$(grep -oE 'Failed: [0-9]+' "$log" | tail -1 | grep -oE '[0-9]+')
skipped=$(grep -oE 'Skipped: [0-9]+' "$log" | tail -1 | grep -oE '[0-9]+')
echo "$(( ${total:-0} - ${failed:-0} - ${skipped:-0} )) passed, ${failed:-0} failed"
[ -n "$total" ] && [ "${failed:-0}" = 0 ] && [ "${errors:-0}" = 0 ]
