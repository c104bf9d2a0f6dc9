#!/usr/bin/env bash
# Builds the program and its tests, then runs every test under Mono and Xvfb.
# Prints xunit's summary and, last, the plain line "N passed, N failed"; exits non-zero on a failed build or test.
set -uo pipefail
cd "$(dirname "$0")/.."
dotnet build tests/WinSSHTerm.Tests.vbproj -nologo -v:q || exit 1
runner=$(ls -d "${NUGET_PACKAGES:-$HOME/.nuget/packages}"/xunit.runner.console/2.9.3/tools/net48/xunit.console.exe)
result=$(mktemp)
# The program keeps its files beside the entry assembly, which under the runner is the runner's own folder: start clean.
rm -rf "$(dirname "$runner")/config"
# The tests don't run the program's start, which joins the settings to its own provider: Mono's default one keeps them
# for the runner under the home folder, and they would carry over from an earlier run.
rm -rf "$HOME/.local/share/.NET Foundation/xunit.console.exe_"*
MONO_IOMAP=all timeout 900 xvfb-run -a -s "-screen 0 1280x900x24" mono "$runner" tests/bin/Debug/net48/WinSSHTerm.Tests.dll -noshadow -noappdomain -verbose -xml "$result"
total=$(grep -o 'total="[0-9]*"' "$result" | head -1 | grep -o '[0-9]*')
failed=$(grep -o 'failed="[0-9]*"' "$result" | head -1 | grep -o '[0-9]*')
errors=$(grep -o 'errors="[0-9]*"' "$result" | head -1 | grep -o '[0-9]*')
skipped=$(grep -o 'skipped="[0-9]*"' "$result" | head -1 | grep -o '[0-9]*')
failed=$(( ${failed:-0} + ${errors:-0} ))
echo "$(( ${total:-0} - failed - ${skipped:-0} )) passed, $failed failed"
# Mono may crash in a finalizer after the results are written, so the results decide, not the exit code.
[ "$failed" -eq 0 ] && [ "${total:-0}" -gt 0 ]
