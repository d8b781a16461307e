#!/usr/bin/env bash
# Builds the program and its tests and runs the tests under Xvfb with a window manager (the
# screens refresh on Activated, which needs one), in ja-JP with a registry of their own.
set -eu
cd "$(dirname "$0")"
dotnet build -nologo -v q WindowsApplication1.Tests.vbproj
runner="$(dotnet nuget locals global-packages -l | sed 's/^global-packages: //')/xunit.runner.console/2.9.3/tools/net48/xunit.console.exe"
cd bin/Debug/net48
export HOME="$(mktemp -d)" LANG=ja_JP.UTF-8 MONO_IOMAP=all BROWSER="$PWD/../../../../stubs/browser" FONTCONFIG_FILE="$PWD/../../../../stubs/fonts.conf"
set +e
xvfb-run -a -s "-screen 0 1280x1024x24" sh -c 'openbox >/dev/null 2>&1 & sleep 1; mono "$0" WindowsApplication1.Tests.dll -parallel none' "$runner" | tee "$HOME/out.txt"
rc=${PIPESTATUS[0]}
sed -n 's/.*Total: \([0-9]*\), Errors: \([0-9]*\), Failed: \([0-9]*\).*/\1 \2 \3/p' "$HOME/out.txt" | while read t e f; do echo "$((t - e - f)) passed, $((e + f)) failed"; done
# A program's End (Environment.Exit) stops the runner with no summary: that is a failure too.
grep -q "TEST EXECUTION SUMMARY" "$HOME/out.txt" || { echo "the test run stopped before its end"; exit 1; }
exit $rc
