#!/usr/bin/env bash
# Builds the solution and runs the tests under Mono (windows under Xvfb); ends with "N passed, N failed".
set -e
cd "$(dirname "$0")"
bash .ci/services
dotnet build App.sln -c Debug -nologo -v q
export MONO_IOMAP=all
# Mono's file dialog opens in the last folder it used (~/.mono/mwf_config); a folder since removed
# makes its Save do nothing, so the tests start without that memory.
rm -f ~/.mono/mwf_config tests/bin/results.xml
runner=$(ls ~/.nuget/packages/xunit.runner.console/2.9.3/tools/net48/xunit.console.exe)
set +e
timeout -k 10 1800 xvfb-run -a mono "$runner" tests/bin/Debug/net48/Tests.dll -noshadow -parallel none -xml tests/bin/results.xml
rc=$?
set -e
[ -f tests/bin/results.xml ] || exit 1
total=$(grep -o '<assembly [^>]*' tests/bin/results.xml | grep -o ' total="[0-9]*"' | grep -o '[0-9]*')
passed=$(grep -o '<assembly [^>]*' tests/bin/results.xml | grep -o ' passed="[0-9]*"' | grep -o '[0-9]*')
failed=$(grep -o '<assembly [^>]*' tests/bin/results.xml | grep -o ' failed="[0-9]*"' | grep -o '[0-9]*')
skipped=$(grep -o '<assembly [^>]*' tests/bin/results.xml | grep -o ' skipped="[0-9]*"' | grep -o '[0-9]*')
echo "$passed passed, $failed failed, $skipped skipped"
exit $rc
