#!/usr/bin/env bash
# Builds everything, starts a fresh instance of the program, runs every test assembly under Mono
# with the xunit console runner, stops the instance and prints "N passed, N failed".
set -uo pipefail
source "$(dirname "$0")/env.sh"
cd "$ROOT"
"$ROOT/scripts/stop.sh"
rm -rf "$RUN"
if ! "$ROOT/scripts/start.sh"; then
    "$ROOT/scripts/stop.sh"
    echo "0 passed, 1 failed"
    exit 1
fi
packages=$(dotnet nuget locals global-packages -l | sed 's/^global-packages: //')
runner=$packages/xunit.runner.console/2.9.3/tools/net472/xunit.console.exe
export PONTO_URL=http://127.0.0.1:$PONTO_PORT/
status=0
for project in tests/*/*.??proj; do
    name=$(basename "${project%.*}")
    dll=tests/$name/bin/Debug/net48/$name.dll
    sed -i "s/127.0.0.1,[0-9]*/127.0.0.1,$PONTO_PGPORT/" "$dll.config"
    mono "$runner" "$dll" -parallel none -noshadow -xml "$RUN/$name.xml" "$@" || status=1
done
"$ROOT/scripts/stop.sh"
passed=0; failed=0
for xml in "$RUN"/*.xml; do
    [ -f "$xml" ] || continue
    p=$(grep -o '<assembly [^>]*' "$xml" | grep -o ' passed="[0-9]*"' | grep -o '[0-9]*'); passed=$((passed + ${p:-0}))
    f=$(grep -o '<assembly [^>]*' "$xml" | grep -o ' failed="[0-9]*"' | grep -o '[0-9]*'); failed=$((failed + ${f:-0}))
done
[ "$passed" -gt 0 ] || status=1
echo "$passed passed, $failed failed"
exit $status
