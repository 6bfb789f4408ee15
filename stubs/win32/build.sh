#!/usr/bin/env bash
# Builds the native Win32 stand-in (win32.c) into libwin32stub.so beside this script.
set -e
cd "$(dirname "$0")"
gcc -shared -fPIC -O2 -Wall -o libwin32stub.so win32.c
