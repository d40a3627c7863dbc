#!/usr/bin/env bash
# Builds everything and runs the tests under Mono against a freshly loaded database.
source "$(dirname "$0")/scripts/setup.sh"
dotnet build tests
packages=$(dotnet nuget locals global-packages -l | sed 's/^global-packages: //')
out=$(mktemp)
mono "$packages/xunit.runner.console/2.9.3/tools/net472/xunit.console.exe" tests/bin/Debug/net48/FennorenBillTransaction.Tests.dll -noshadow | tee "$out"
# The runner exits 0 when nothing ran; that is a failure here.
grep -qE 'Total: [1-9]' "$out"
