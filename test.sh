#!/bin/bash
# Builds everything, prepares the database (./run.sh prepare) and runs every test project under
# Mono with xunit.runner.console (under Xvfb when there is no DISPLAY). xunit makes the folder of
# the test assembly the current folder, so each test project's output is copied to
# .run/tests/<Name>, laid out like a run folder (C:\Drasara\Config\CFG_MYSQL_CONNECTION.Xml ...),
# and run from there. Tests run one at a time (WinForms under Mono is not thread-safe).
# Exit code 0 when all tests pass.
set -euo pipefail
ROOT="$(cd "$(dirname "${BASH_SOURCE[0]}")" && pwd)"
"$ROOT/build.sh"
"$ROOT/run.sh" prepare
RUNNER="${NUGET_PACKAGES:-$HOME/.nuget/packages}/xunit.runner.console/2.9.3/tools/net48/xunit.console.exe"
DLLS=()
for p in "$ROOT"/tests/*/*.vbproj; do
    n="$(basename "$p" .vbproj)"
    mkdir -p "$ROOT/.run/tests/$n"
    cp -a "$(dirname "$p")/bin/Debug/net48/." "$ROOT/.run/tests/$n/"
    "$ROOT/run.sh" prepare "tests/$n" >/dev/null
    DLLS+=("$ROOT/.run/tests/$n/$n.dll")
done
cd "$ROOT/.run/tests"
X=(); [ -n "${DISPLAY:-}" ] || X=(xvfb-run -a)
export LANG=es_ES.UTF-8; unset LC_ALL   # the programs' culture, as run.sh starts them
# A message box left open by a failing test would wait forever: cap the run.
exec timeout "${TEST_TIMEOUT:-900}" "${X[@]}" mono "$RUNNER" "${DLLS[@]}" -noshadow -parallel none
