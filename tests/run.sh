#!/usr/bin/env bash
# Builds the program and its tests, then runs the tests under Xvfb with a new user profile and the
# output folder on a case-insensitive volume (stubs/casefold-folder.sh); MONO_IOMAP=all lets the
# program's backslashed paths through.
set -euo pipefail
cd "$(dirname "$0")/.."
dotnet build tests/EverQuestInventoryReport.Tests.vbproj
export EQIR_OUTPUT=/tmp/eqir-test-output EQIR_SAMPLE=$PWD/tests/data
stubs/casefold-folder.sh "$EQIR_OUTPUT"
trap 'fusermount -u "$EQIR_OUTPUT"' EXIT
profile=$(mktemp -d)
MONO_IOMAP=all XDG_DATA_HOME=$profile XDG_CONFIG_HOME=$profile xvfb-run -a -s "-screen 0 1600x1000x24" \
  dotnet test tests/EverQuestInventoryReport.Tests.vbproj --no-build "$@" \
  -- RunConfiguration.EnvironmentVariables.TMPDIR="$EQIR_OUTPUT/tmp"
