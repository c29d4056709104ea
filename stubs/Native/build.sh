#!/bin/sh
# Builds every native stand-in (each *.c here) into stubs/Native/lib/lib<name>.so; put that folder
# on LD_LIBRARY_PATH. The Windows tool stand-ins are scripts in stubs/Tools (put it on PATH).
set -e
cd "$(dirname "$0")"
mkdir -p lib
for c in *.c; do cc -shared -fPIC -O2 -Wall -Wno-format-truncation -o "lib/lib${c%.c}.so" "$c"; done
