#!/bin/bash
# Builds both programs, the stand-ins in stubs/ and the tests, and puts the stand-ins where the
# programs look for them (their program folders).
set -e
cd "$(dirname "$0")"
build() { dotnet build "$@" -v q -nologo | grep -E "error|Warn|Build succeeded" || true; test "${PIPESTATUS[0]}" = 0; }
build 001_bemess/src/bemess.vbproj
build 002_mv10shell/src/mv10shell.vbproj
build stubs/dxfmes/dxfmes.vbproj -o stubs/bin
build stubs/meansoptxp/meansoptxp.vbproj -o stubs/bin
gcc -shared -fPIC -o stubs/bin/libkernel32.so stubs/kernel32.c
gcc -shared -fPIC -o stubs/bin/libuser32.so stubs/user32.c -lX11
build 001_bemess/tests/BemessTests.vbproj
build 002_mv10shell/tests/ShellTests.vbproj
for dir in 001_bemess/src/bin/Debug 001_bemess/tests/bin/Debug; do
    cp stubs/bin/dxfmes.exe stubs/bin/meansoptxp.exe stubs/bin/libkernel32.so stubs/cmd.exe "$dir"
done
for dir in 002_mv10shell/src/bin/Debug 002_mv10shell/tests/bin/Debug; do
    cp stubs/bin/libuser32.so "$dir"
done
