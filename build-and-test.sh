#!/usr/bin/env bash
# Builds the three programs, the stand-ins in stubs/ and the tests, then runs every test under
# Xvfb with Mono. Prints "N passed, N failed" at the end and exits non-zero when anything fails.
set -euo pipefail
cd "$(dirname "$0")"
export MONO_IOMAP=all

for project in 001_WebReference/src/WebReference.vbproj 003_My/src/App.vbproj 002_My/src/App.vbproj stubs/Server/Server.vbproj tests/*/*.Tests.vbproj; do
    dotnet build "$project" -nologo -v q -clp:ErrorsOnly
done

xunit="$(dotnet nuget locals global-packages -l | sed 's/^global-packages: //')/xunit.runner.console/2.9.3/tools/net48/xunit.console.exe"
status=0
HOME="$(mktemp -d)" xvfb-run -a -s "-screen 0 1280x1024x24" mono "$xunit" tests/*/bin/Debug/*.Tests.exe tests/*/bin/Debug/*.Tests.dll -noshadow -appdomains denied | tee test.log || status=$?
awk '/Total: +[0-9]+, Errors/ { gsub(",", ""); t += $3; e += $5; f += $7; s += $9 }
     END { printf "tests: %d passed, %d failed, %d skipped\n", t - e - f - s, e + f, s }' test.log
exit $status
