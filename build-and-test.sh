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
: > test.log
run() {
    local code=0
    HOME="$(mktemp -d)" timeout 900 xvfb-run -a -s "-screen 0 1280x1024x24" mono "$xunit" "$@" -noshadow -appdomains denied > run.log 2>&1 || code=$?
    grep -v '^ALSA' run.log | tee -a test.log
    [ "$code" = 0 ] || { echo "exit code $code from: $*" | tee -a test.log; status=1; }
    grep -qE 'Total: +[0-9]+, Errors' run.log || { echo "no results from: $*" | tee -a test.log; status=1; }
}
run tests/Updater.Tests/bin/Debug/Updater.Tests.exe tests/Installer.Tests/bin/Debug/Installer.Tests.exe
# The messenger is one program per process (one Form_Main, one server stand-in): one test class per run.
for class in $(grep -h -A1 '^<Collection("Messenger")>' tests/Messenger.Tests/*.vb | sed -n 's/^Public Class //p'); do
    run tests/Messenger.Tests/bin/Debug/Messenger.Tests.dll -class "Messenger.Tests.$class"
done
rm -f run.log
awk '/Total: +[0-9]+, Errors/ { gsub(",", ""); t += $3; e += $5; f += $7; s += $9 }
     END { printf "tests: %d passed, %d failed, %d skipped\n", t - e - f - s, e + f, s }' test.log
exit $status
