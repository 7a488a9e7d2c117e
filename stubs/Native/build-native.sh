#!/bin/sh
# Builds the native stand-ins (payment terminal, attendance device and user32 libraries) with gcc into
# the folder given ($1): libSpanapi.so, libmadaapi_v1_9.so, libplcommpro.so, libuser32.so. Mono finds "X.dll" as
# libX.so beside the program. Run by the dotNET_ECRLIB stand-in's build.
set -e
OUT=${1:?output folder}
mkdir -p "$OUT"
OUT=$(cd "$OUT" && pwd)
cd "$(dirname "$0")"
gcc -shared -fPIC -O2 -o "$OUT/libSpanapi.so" spanapi.c card.c
gcc -shared -fPIC -O2 -o "$OUT/libmadaapi_v1_9.so" madaapi.c card.c
gcc -shared -fPIC -O2 -o "$OUT/libplcommpro.so" plcommpro.c
gcc -shared -fPIC -O2 -o "$OUT/libuser32.so" user32.c
