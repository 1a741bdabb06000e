#!/usr/bin/env bash
# Builds the program and runs the tests under Mono and Xvfb, with a fresh per-user folder
# (HOME) so that the start job finds a new user; packages stay in the usual NuGet folder.
set -euo pipefail
cd "$(dirname "$0")"
dotnet build tests/CYCLEDHX.Tests.vbproj
run_home=$(mktemp -d)
HOME="$run_home" DOTNET_CLI_HOME="${DOTNET_CLI_HOME:-$HOME}" NUGET_PACKAGES="${NUGET_PACKAGES:-$HOME/.nuget/packages}" \
  MONO_IOMAP=all timeout 1800 xvfb-run -a -s "-screen 0 1280x1024x24" dotnet test --no-build tests/CYCLEDHX.Tests.vbproj "$@"
