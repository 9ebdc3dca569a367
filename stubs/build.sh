#!/usr/bin/env bash
# Builds the native stand-in of stubs/winapi.c under every name the program's Declares use.
set -e
cd "$(dirname "$0")"
mkdir -p lib
gcc -shared -fPIC -O2 -Wall -o lib/libwinapi.so winapi.c
for n in iphlpapi wsock32 NETAPI32 advapi32 kernel32; do ln -sf libwinapi.so "lib/lib$n.so"; done
mkdir -p bin
gcc -O2 -Wall -DNET_MAIN -o bin/net.exe winapi.c
ln -sf net.exe bin/Net.exe
