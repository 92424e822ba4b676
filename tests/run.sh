#!/usr/bin/env bash
# Builds the tests and runs each test class in a test host of its own: the program keeps its state
# in module-level variables that outlive a main window, so one class's leftovers cannot reach the
# next. Exits non-zero when a build or any class fails.
set -u
cd "$(dirname "$0")/Aug172008.Tests"
dotnet build || exit 1
status=0
for file in *Tests.vb; do
  dotnet test --no-build --filter "FullyQualifiedName~Aug172008.Tests.${file%.vb}." || status=1
done
exit $status
