#!/usr/bin/env bash
# Builds the program (src/App.vbproj), its Windows-call stand-in (stubs/winstub.c) and its tests
# (tests/Tests.vbproj), and runs the tests under Mono and Xvfb.
set -eu
cd "$(dirname "$0")"
dotnet build tests/Tests.vbproj -nologo -v q
dotnet build stubs/CncDevice/CncDevice.vbproj -nologo -v q
for d in src/bin/Debug/net48 tests/bin/Debug/net48; do cc -shared -fPIC -o $d/libwinstub.so stubs/winstub.c -lX11; done
# A new home for each run, as Mono keeps there what an earlier run left (the file dialog's last
# folder, say).
runner="$HOME/.nuget/packages/xunit.runner.console/2.9.3/tools/net48/xunit.console.exe"
HOME=$(mktemp -d) MONO_IOMAP=all xvfb-run -a mono "$runner" tests/bin/Debug/net48/Tests.dll -noshadow -parallel none
