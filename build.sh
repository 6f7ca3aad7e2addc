#!/bin/sh
# Builds both programs, the stand-ins in stubs/ and the tests into build/.
set -e
cd "$(dirname "$0")"
dotnet build TPad.sln -nologo -v q
sh stubs/ptyshim/build.sh
sh stubs/Kernel32/build.sh
