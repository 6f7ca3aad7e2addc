#!/bin/sh
# Builds libKernel32.so into the shared output folder, where Mono finds it for Lib "Kernel32".
cd "$(dirname "$0")" && mkdir -p ../../build && gcc -shared -fPIC -O2 -o ../../build/libKernel32.so Kernel32.c
