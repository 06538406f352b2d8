#!/usr/bin/env bash
# Builds SafetyManager6 and runs its tests (xunit under mono, against databases of their own).
source "$(dirname "$0")/scripts/env.sh"
cd "$ROOT"
set +e
rm -rf /tmp/sm6-tests
DOTNET_CLI_UI_LANGUAGE=en VSLANG=1033 xvfb-run -a -s "-screen 0 1280x1024x24" dotnet test tests/SafetyManager6.Tests.vbproj --blame-hang-timeout 120s "$@" 2>&1 | tee /tmp/sm6-test.log
rc=${PIPESTATUS[0]}
sed -nE 's/^.*(Passed|Failed)! +- Failed: +([0-9]+), Passed: +([0-9]+).*/\3 passed, \2 failed/p' /tmp/sm6-test.log
exit $rc
