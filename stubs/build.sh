#!/bin/bash
# Builds the native stand-ins for the Windows DLLs (see the top of each .c file) into
# the folder given as $1, the folder of EGRing2.exe (EGRing2.exe.config maps them).
set -euo pipefail
OUT="${1:?usage: build.sh OUTPUT_FOLDER}"
SRC="$(cd "$(dirname "$0")" && pwd)"
mkdir -p "$OUT"
gcc -shared -fPIC -O2 -Wall -o "$OUT/libkernel32ini.so" "$SRC/kernel32_ini.c"
gcc -shared -fPIC -O2 -Wall -o "$OUT/libuser32stub.so" "$SRC/user32.c" -ldl
gcc -shared -fPIC -O2 -Wall -o "$OUT/libpivocrypt.so" "$SRC/pivocrypt.c"
