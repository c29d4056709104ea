#!/bin/sh
# Builds the native stand-ins into stubs/Native/lib; put that folder on LD_LIBRARY_PATH.
set -e
cd "$(dirname "$0")"
mkdir -p lib
for n in user32 gdi32 EzImage; do cc -shared -fPIC -O2 -o lib/lib$n.so $n.c; done
