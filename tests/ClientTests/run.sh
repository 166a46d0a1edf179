#!/usr/bin/env bash
# Builds everything and runs each test class in its own test host: the forms keep process-wide state
# (default instances, Application.Exit), so classes do not share a process. Run under xvfb-run with MONO_IOMAP=all.
set -u
cd "$(dirname "$0")/../.."
dotnet build iClient.slnx || exit 1
run_class() {
  # In a process group of its own, so that what this run started, and nothing else, is ended afterwards.
  setsid timeout 150 dotnet test tests/ClientTests/ClientTests.vbproj --no-build --filter "FullyQualifiedName~ClientTests.$1." &
  local group=$!
  wait "$group"
  local rc=$?
  kill -- "-$group" 2>/dev/null || true
  return $rc
}
passes=0
fails=0
for class in $(grep -ho "^Public Class [A-Za-z]*Tests" tests/ClientTests/*.vb | awk '{print $3}' | sort); do
  # Now and then a test host cannot open Xvfb's display: a class that fails or stalls (stopped after two and a half
  # minutes) is run once more, and a test host it left behind is ended before the next class.
  if run_class "$class" || run_class "$class"; then
    passes=$((passes + 1))
  else
    fails=$((fails + 1))
  fi
done
echo "classes: $passes passed, $fails failed"
[ "$fails" -eq 0 ]
