#!/usr/bin/env bash
# Builds the three parts and the tests, then runs the tests under Mono (Xvfb where there is no display).
set -e
cd "$(dirname "$0")"
dotnet build tests/Tests.vbproj -nologo -clp:ErrorsOnly -v q
cd tests/bin/Debug/net48
run=(mono "$HOME/.nuget/packages/xunit.runner.console/2.9.3/tools/net48/xunit.console.exe" Tests.dll -noshadow)
[ -n "$DISPLAY" ] || run=(xvfb-run -a -s "-screen 0 1280x900x24" "${run[@]}")
set +e
out=$(mktemp)
MONO_IOMAP=all "${run[@]}" "$@" | tee "$out"
rc=${PIPESTATUS[0]}
sed -n 's/.*Total: \([0-9]*\), Errors: [0-9]*, Failed: \([0-9]*\), Skipped: \([0-9]*\).*/\1 \2 \3/p' "$out" | tail -1 |
  awk '{ print $1-$2-$3 " passed, " $2 " failed, " $3 " skipped" }'
exit $rc
