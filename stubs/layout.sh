#!/bin/sh
# Lays out the stand-ins for the program folder given as $1: libshell32.so built beside
# torroTec.exe, and the stand-in Windows folder /System32 (made when missing) with the stand-in
# programs linked into it. The callers put /System32 on PATH.
set -e
stubs=$(cd "$(dirname "$0")" && pwd)
gcc -shared -fPIC -o "$1/libshell32.so" "$stubs/shell32.c"
mkdir -p /System32
for program in sc intvlp.exe netsh.exe; do ln -sf "$stubs/$program" "/System32/$program"; done
ln -sf "$stubs/intvlp.exe" /System32/intvlp_x64.exe
