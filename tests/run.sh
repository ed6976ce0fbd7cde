#!/usr/bin/env bash
# Starts the site (start.sh builds it), builds the tests and runs them under Mono; the last line
# reads "N passed, N failed".
set -e
cd "$(dirname "$0")/.."
bash start.sh
dotnet build tests/Tests.vbproj -nologo -v q
runner=$(find "${NUGET_PACKAGES:-$HOME/.nuget/packages}/xunit.runner.console/2.9.3" -name xunit.console.exe -path "*net472*" | head -1)
set +e
mono "$runner" tests/bin/Tests.dll -parallel none -noshadow -appdomains denied | tee /tmp/loja-testes.log
# The summary decides: Mono's timer thread is sometimes aborted as the runner exits after it, which
# makes the exit code 1 with every test passed.
awk '/Total:/ { gsub(",", ""); for (i = 1; i <= NF; i++) { if ($i == "Total:") t = $(i+1); if ($i == "Failed:") f = $(i+1); if ($i == "Errors:") e = $(i+1) } }
     END { print (t - f - e) " passed, " (f + e) " failed"; exit !(t > 0 && f + e == 0) }' /tmp/loja-testes.log
