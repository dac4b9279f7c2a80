#!/usr/bin/env bash
# Builds the native stand-ins of stubs/ into bin/ (tests/run.sh calls it after the build):
# win32/win32stub.c -> bin/libwin32stub.so (kernel32 INI, user32, winmm, gdi32 for Mono's <dllmap>).
set -eu
cd "$(dirname "$0")/.."
mkdir -p bin
if [ ! bin/libwin32stub.so -nt stubs/win32/win32stub.c ]; then
  gcc -shared -fPIC -O2 -Wall -o bin/libwin32stub.so stubs/win32/win32stub.c
fi
