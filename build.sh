#!/bin/sh
# Builds both programs, the stand-ins in stubs/ and the tests into build/.
set -e
cd "$(dirname "$0")"
dotnet build TPad.sln -nologo -v q
sh stubs/ptyshim/build.sh
sh stubs/Kernel32/build.sh
# Mono runs a program named without a path (About's Shell("msinfo32.exe")) from the current folder only when it is executable.
chmod +x build/msinfo32.exe
