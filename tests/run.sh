#!/usr/bin/env bash
# Builds every part (the native Windows API stand-in first) and runs the xunit tests under Xvfb with Mono.
set -eo pipefail
cd "$(dirname "$0")/.."
[ -f stubs/winapi/build.sh ] && bash stubs/winapi/build.sh
dotnet build HaigoCalc.sln -nologo -v q
# stubs/Excel holds the EXCEL.EXE stand-in that Process.Start finds on PATH.
export MONO_IOMAP=all LANG=ja_JP.UTF-8 PATH="$PWD/stubs/Excel:$PATH"
out=$(mktemp)
set +e
xvfb-run -a mono "$HOME/.nuget/packages/xunit.runner.console/2.9.3/tools/net48/xunit.console.exe" \
  tests/bin/Debug/net48/HaigoCalc.Tests.dll -noshadow "$@" 2>&1 | tee "$out"
rc=${PIPESTATUS[0]}
set -e
# The summary in the plain form: "N passed, N failed".
sed -n 's/.*Total: \([0-9]*\), Errors: \([0-9]*\), Failed: \([0-9]*\), Skipped: \([0-9]*\).*/\1 \2 \3 \4/p' "$out" |
  awk '{ printf "%d passed, %d failed, %d skipped\n", $1-$2-$3-$4, $2+$3, $4 }'
rm -f "$out"
exit $rc
