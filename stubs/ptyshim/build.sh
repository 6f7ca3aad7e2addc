#!/bin/sh
# Builds libptyshim.so into the shared output folder; use it as LD_PRELOAD=<build>/libptyshim.so.
cd "$(dirname "$0")" && mkdir -p ../../build && gcc -shared -fPIC -O2 -o ../../build/libptyshim.so ptyshim.c -ldl
