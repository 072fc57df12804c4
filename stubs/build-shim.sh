#!/bin/sh
# Builds the modem-line shim (stubs/modemshim/modemshim.so) loaded with LD_PRELOAD.
cd "$(dirname "$0")/modemshim" && gcc -shared -fPIC -O2 -o modemshim.so modemshim.c -ldl
