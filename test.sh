#!/usr/bin/env bash
# Builds the program, the stand-ins in stubs/ and the tests, then runs the tests under Mono on
# $DISPLAY, with a HOME of their own for the settings that they save.
set -e
cd "$(dirname "$0")"
dotnet build tests -nologo -v q
runner="${NUGET_PACKAGES:-$HOME/.nuget/packages}/xunit.runner.console/2.9.3/tools/net48/xunit.console.exe"
export HOME="$(mktemp -d)" LD_LIBRARY_PATH="$PWD/stubs/bin/Debug/net48"
mono "$runner" tests/bin/Debug/net48/ElteZa.Tests.dll -parallel none -noappdomain
