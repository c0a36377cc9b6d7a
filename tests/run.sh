#!/usr/bin/env bash
# Builds the program and its tests, then runs the tests under Mono and Xvfb on a fresh HOME.
set -eu
cd "$(dirname "$0")/.."
dotnet build tests/RadioBRIVONOR.Tests.vbproj -nologo -v q
out=tests/bin/Debug/net48
gcc -shared -fPIC -o "$out/libuser32.so" stubs/user32.c
runner=$(ls -d "${NUGET_PACKAGES:-$HOME/.nuget/packages}"/xunit.runner.console/2.9.3/tools/net48)/xunit.console.exe
stubs=$PWD/stubs
home=$(mktemp -d)
cd "$out"
HOME=$home MONO_IOMAP=all PATH="$stubs:$PATH" xvfb-run -a mono "$runner" RadioBRIVONOR.Tests.dll -noshadow "$@"
