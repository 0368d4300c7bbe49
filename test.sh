#!/usr/bin/env bash
# Builds the program, the stand-ins of stubs/ and the tests, then runs the tests under Mono and Xvfb.
set -euo pipefail
cd "$(dirname "$0")"
dotnet build tests/AppliGARTEFEN.Tests -nologo -v q
gcc -shared -fPIC -o stubs/user32/libuser32.so stubs/user32/user32.c
runner="$(dotnet nuget locals global-packages --list | sed 's/^global-packages: //')xunit.runner.console/2.9.3/tools/net48/xunit.console.exe"
export LANG=fr_FR.UTF-8 LD_LIBRARY_PATH="$PWD/stubs/user32"
log=$(mktemp)
status=0
xvfb-run -a sh -c 'openbox & sleep 1; mono "$0" tests/AppliGARTEFEN.Tests/bin/Debug/AppliGARTEFEN.Tests.dll -parallel none -noshadow' "$runner" 2>&1 | tee "$log" || status=$?
grep -o 'Total: [0-9]*, Errors: [0-9]*, Failed: [0-9]*' "$log" | awk -F'[:,] *' '{ print $2 - $6 " passed, " $6 + $4 " failed" }'
exit $status
