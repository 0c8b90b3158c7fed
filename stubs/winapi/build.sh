#!/bin/sh
# Builds the Windows API stand-in (libwinapi.so) that RALNONO.Common.Sys.dll.config maps user32/kernel32 to.
cd "$(dirname "$0")" && mkdir -p bin && gcc -shared -fPIC -O2 -Wall -o bin/libwinapi.so winapi.c
