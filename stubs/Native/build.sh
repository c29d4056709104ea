#!/bin/sh
# Builds the native stand-ins into stubs/Native/lib; put that folder on LD_LIBRARY_PATH.
set -e
cd "$(dirname "$0")"
mkdir -p lib
for f in *.c; do cc -shared -fPIC -O2 -o lib/lib${f%.c}.so $f; done
