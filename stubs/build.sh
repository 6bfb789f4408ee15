#!/usr/bin/env bash
# Builds every stand-in that needs a build step: each stubs/*/build.sh.
set -e
cd "$(dirname "$0")"
for b in */build.sh; do
  [ -f "$b" ] && bash "$b"
done
exit 0
