#!/usr/bin/env bash
# Builds everything and runs every test assembly under Xvfb with Mono's xunit console runner,
# with MONO_IOMAP=all and a fresh HOME. The runner is copied beside each test assembly, so that
# Application.StartupPath is the output folder, as for the programs. The last line is
# "N passed, N failed".
set -u
cd "$(dirname "$0")/.."
dotnet build Backend.sln || exit 1
packages=$(dotnet nuget locals global-packages -l | sed 's/^global-packages: //')
runner="$packages/xunit.runner.console/2.9.3/tools/net48"
export MONO_IOMAP=all
# The stand-ins of the external programs, as the README's start command finds them.
PATH="$PWD/stubs:$PATH"
export PATH
HOME=$(mktemp -d)
export HOME
passed=0
failed=0
for project in tests/*/; do
    dll="$project/bin/Debug/net48/$(basename "$project").dll"
    xml="$HOME/$(basename "$dll").xml"
    cp "$runner"/* "$(dirname "$dll")"/
    (cd "$(dirname "$dll")" && xvfb-run -a -s "-screen 0 1280x1024x24" mono xunit.console.exe "$(basename "$dll")" -xml "$xml")
    totals=$(grep -o '<assembly [^>]*>' "$xml" 2>/dev/null)
    p=$(echo "$totals" | grep -o ' passed="[0-9]*"' | grep -o '[0-9]*')
    f=$(echo "$totals" | grep -o ' failed="[0-9]*"' | grep -o '[0-9]*')
    e=$(echo "$totals" | grep -o ' errors="[0-9]*"' | grep -o '[0-9]*')
    passed=$((passed + ${p:-0}))
    failed=$((failed + ${f:-1} + ${e:-0}))
done
echo "$passed passed, $failed failed"
[ "$failed" -eq 0 ] && [ "$passed" -gt 0 ]
