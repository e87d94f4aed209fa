#!/usr/bin/env bash
# Builds libDFComDll.so, the stand-in for the DFComDll driver library, beside this script.
# gold takes the decorated export names of exports.ld, which GNU ld refuses; exports.map keeps
# every other name inside.
cd "$(dirname "$0")" && gcc -shared -fPIC -O2 -Wall -fuse-ld=gold -o libDFComDll.so DFComDll.c \
    -Wl,exports.ld -Wl,--version-script=exports.map
