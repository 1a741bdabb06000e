#!/usr/bin/env bash
# Builds the program and runs the tests under Mono and Xvfb, with a fresh per-user folder
# (HOME) so that the start job finds a new user; packages stay in the usual NuGet folder.
set -euo pipefail
cd "$(dirname "$0")"
dotnet build tests/CYCLEDHX.Tests.vbproj
# Now and then (about one run in thirty here, at no fixed test) the test host dies of a native heap
# fault inside Mono's drawing libraries (libgdiplus, pango, fontconfig), and Mono's crash handler may
# then hang on the broken heap. Each run is therefore killed, with all it started, after 300 s (the
# tests take well under a minute), and a run that crashed or was killed is made once more from the
# start, with a fresh HOME. A failed test ends the run with its failure and is never rerun.
log=$(mktemp)
for try in 1 2; do
  run_home=$(mktemp -d)
  set +e
  HOME="$run_home" DOTNET_CLI_HOME="${DOTNET_CLI_HOME:-$HOME}" NUGET_PACKAGES="${NUGET_PACKAGES:-$HOME/.nuget/packages}" \
    MONO_IOMAP=all timeout -s KILL 300 xvfb-run -a -s "-screen 0 1280x1024x24" dotnet test --no-build tests/CYCLEDHX.Tests.vbproj "$@" 2>&1 | tee "$log"
  rc=${PIPESTATUS[0]}
  set -e
  if [ "$rc" -ne 137 ] && ! grep -q "Test host process crashed" "$log"; then exit "$rc"; fi
  echo "test.sh: the test host crashed or hung (run $try of 2, exit code $rc)"
done
exit "$rc"
