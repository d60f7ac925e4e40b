#!/bin/bash
# Builds both parts and the tests, then runs the tests under Mono and Xvfb.
set -uo pipefail
cd "$(dirname "$0")"
dotnet build tests/SettingConsole.Tests.vbproj -nologo -v q || exit 1
packages=$(dotnet nuget locals global-packages -l | sed 's/^global-packages: //')
out=$(mktemp)
LANG=ja_JP.UTF-8 MONO_IOMAP=all xvfb-run -a mono "$packages/xunit.runner.console/2.9.3/tools/net48/xunit.console.exe" \
    tests/bin/Debug/net48/SettingConsole.Tests.dll -parallel none -noshadow 2>&1 | grep -v -e Gtk-WARNING -e "fallback 'C' locale" | tee "$out"
status=${PIPESTATUS[0]}
sed -n 's/.*Total: \([0-9]*\), Errors: \([0-9]*\), Failed: \([0-9]*\), Skipped: \([0-9]*\).*/\1 \2 \3 \4/p' "$out" |
    { read -r total errors failed skipped && echo "$((total - errors - failed - skipped)) passed, $((errors + failed)) failed, $skipped skipped"; }
rm -f "$out"
exit "$status"
