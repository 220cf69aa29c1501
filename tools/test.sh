#!/usr/bin/env bash
# Builds everything, starts the database and the printer, and runs the tests under Xvfb.
# Prints the closing line "N passed, N failed"; exits non-zero when a test fails.
set -uo pipefail
cd "$(dirname "$0")/.."
export MONO_IOMAP=all
# The screens' Windows fonts are mapped to the IPA fonts (tools/fonts.conf).
export FONTCONFIG_FILE="$PWD/tools/fonts.conf"
dotnet build H0501MH.sln -nologo -v q || exit 1
bash db/start.sh --reset || exit 1
bash tools/printer.sh || exit 1
# The runner is copied beside the tests, so that the program's folder (Application.StartupPath)
# holds the settings files and clsCommDB.dll as it does when the program runs.
cp ~/.nuget/packages/xunit.runner.console/2.9.3/tools/net472/* tests/bin/Debug/
result=/tmp/h0501mh-tests.xml
rm -f "$result"
xvfb-run -a -s "-screen 0 1280x1024x24" mono tests/bin/Debug/xunit.console.exe tests/bin/Debug/H0501MH.Tests.dll -noappdomain -parallel none -xml "$result" "$@"
rc=$?
[ -f "$result" ] || { echo "0 passed, 1 failed"; exit 1; }
passed=$(grep -o ' passed="[0-9]*"' "$result" | head -1 | grep -o '[0-9]*')
failed=$(grep -o ' failed="[0-9]*"' "$result" | head -1 | grep -o '[0-9]*')
echo "${passed:-0} passed, ${failed:-0} failed"
[ "$rc" -eq 0 ] && [ "${failed:-1}" -eq 0 ]
