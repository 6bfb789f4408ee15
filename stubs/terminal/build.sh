#!/usr/bin/env bash
# Builds the terminal stand-in (stubs/terminal/bin/terminal.exe) with Mono's C# compiler.
set -e
cd "$(dirname "$0")"
mkdir -p bin
mcs -nologo -out:bin/terminal.exe -r:System.Core.dll *.cs
