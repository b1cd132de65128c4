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
xvfb-run -a -s "-screen 0 1280x1024x24" mono $out/xunit.console.exe $out/Tests.dll -noappdomain -parallel none "$@" | tee "$log"
rc=${PIPESTATUS[0]}
total=$(grep -oE 'Total: [0-9]+' "$log" | tail -1 | grep -oE '[0-9]+')
failed=$(grep -oE 'Failed: [0-9]+' "$log" | tail -1 | grep -oE '[0-9]+')
skipped=$(grep -oE 'Skipped: [0-9]+' "$log" | tail -1 | grep -oE '[0-9]+')
echo "$(( ${total:-0} - ${failed:-0} - ${skipped:-0} )) passed, ${failed:-0} failed"
[ "$rc" = 0 ] && [ -n "$total" ]
