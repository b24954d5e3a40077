#!/usr/bin/env bash
# Builds the program, the stand-ins and the tests, runs the tests under Xvfb and prints
# "N passed, N failed". Exits non-zero when the build or any test fails.
set -uo pipefail
cd "$(dirname "$0")"
dotnet build Tests.vbproj -nologo -v q || exit 1
export Temp="${Temp:-$(mktemp -d)}" MONO_IOMAP=all LANG=de_DE.UTF-8
# The serial test links a pseudo-terminal to the stand-in; Mono needs modem lines on it.
cc -shared -fPIC -o "$Temp/libmodemlines.so" ../stubs/serial/modemlines.c -ldl || exit 1
export LD_PRELOAD="$Temp/libmodemlines.so"
runner="$(dotnet nuget locals global-packages -l | sed 's/^global-packages: //')/xunit.runner.console/2.9.3/tools/net48/xunit.console.exe"
cd bin
xvfb-run -a mono "$runner" Tests.dll -parallel none -noshadow -xml results.xml
rc=$?
total=$(grep -o 'total="[0-9]*"' results.xml | head -1 | grep -o '[0-9]*')
failed=$(grep -o 'failed="[0-9]*"' results.xml | head -1 | grep -o '[0-9]*')
errors=$(grep -o 'errors="[0-9]*"' results.xml | head -1 | grep -o '[0-9]*')
echo "$((total - failed)) passed, $((failed + errors)) failed"
exit $rc
