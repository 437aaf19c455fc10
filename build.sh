#!/usr/bin/env bash
# Builds the native stand-in, the three programs, the stubs and the tests, then runs the tests.
set -euo pipefail
cd "$(dirname "$0")"
gcc -shared -fPIC -O2 -Wall -o stubs/native/libwinapi.so stubs/native/winapi.c
dotnet build EMReport.slnx
# The runner is started from the tests' folder, so that the programs find their files there
# as they find them beside their own exe.
packages="$(dotnet nuget locals global-packages --list | sed 's/^global-packages: //')"
cp -n "$packages"/xunit.runner.console/2.9.3/tools/net48/xunit.* bin/tests/
cd bin/tests
MONO_REGISTRY_PATH="$(mktemp -d)" MONO_IOMAP=all timeout 1200 xvfb-run -a -s "-screen 0 1280x1024x24" mono xunit.console.exe Tests.dll -noshadow -appdomains denied -parallel none
