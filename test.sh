#!/usr/bin/env bash
# Starts the site on a freshly loaded database, builds the tests and runs them under Mono.
set -euo pipefail
cd "$(dirname "$0")"
./start.sh --reset
dotnet build tests/MarketSurveyTool2011.Tests.vbproj -c Release -nologo -v q
runner=$(find "$(dotnet nuget locals global-packages -l | sed 's/^[^:]*: //')xunit.runner.console/2.9.3" -name xunit.console.exe -path '*net48*' | head -1)
mono "$runner" tests/bin/Release/net48/MarketSurveyTool2011.Tests.dll -parallel none | tee build/tests.log
sed -n 's/.*Total: \([0-9]*\), Errors: \([0-9]*\), Failed: \([0-9]*\), Skipped: \([0-9]*\).*/echo "$((\1-\2-\3-\4)) passed, $((\2+\3)) failed, \4 skipped"/p' build/tests.log | bash
