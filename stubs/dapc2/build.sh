#!/usr/bin/env bash
# Builds the dapc2 stand-in (see dapc2.c) as libdapc2.so, the name Mono finds for "dapc2.dll".
set -e
cd "$(dirname "$0")"
gcc -shared -fPIC -O2 -Wall -o libdapc2.so dapc2.c
