#!/usr/bin/env bash
# Builds everything and runs each test class in its own test host: the forms keep process-wide state
# (default instances, Application.Exit), so classes do not share a process. Run under xvfb-run with MONO_IOMAP=all.
set -u
cd "$(dirname "$0")/../.."
dotnet build iClient.slnx || exit 1
failed=0
for class in $(grep -ho "^Public Class [A-Za-z]*Tests" tests/ClientTests/*.vb | awk '{print $3}' | sort); do
  dotnet test tests/ClientTests/ClientTests.vbproj --no-build --filter "FullyQualifiedName~ClientTests.$class." || failed=1
done
exit $failed
