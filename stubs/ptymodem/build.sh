#!/usr/bin/env bash
# Builds the pseudo-terminal modem-line stand-in (ptymodem.c) into libptymodem.so beside this script.
set -e
cd "$(dirname "$0")"
gcc -shared -fPIC -O2 -Wall -o libptymodem.so ptymodem.c -ldl
