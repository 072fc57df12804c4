#!/bin/sh
# Builds the installer's stand-ins into stubs/bin: libmscoree.so (for mscoree.dll), ngen.exe and
# installutil.exe. Run with LD_LIBRARY_PATH=<repo>/stubs/bin so Mono finds libmscoree.so.
set -e
cd "$(dirname "$0")/.."
mkdir -p bin
gcc -shared -fPIC -o bin/libmscoree.so mscoree/mscoree.c
dotnet build Ngen/ngen.vbproj -o bin
dotnet build InstallUtil/installutil.vbproj -o bin
