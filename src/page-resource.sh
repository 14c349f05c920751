#!/usr/bin/env bash
# Writes the page's string resource as a Win32 .res file: an empty entry, then one entry of type
# 0xEBB, name 101, whose data is OFFSET spaces (bytes the page does not read) followed by SOURCE.
# Usage: page-resource.sh SOURCE OFFSET OUTPUT
set -euo pipefail
src=$1 offset=$2 out=$3
size=$(( offset + $(wc -c < "$src") ))
le32() { printf "\\x$(printf %02x $(($1 & 255)))\\x$(printf %02x $(($1 >> 8 & 255)))\\x$(printf %02x $(($1 >> 16 & 255)))\\x$(printf %02x $(($1 >> 24 & 255)))"; }
mkdir -p "$(dirname "$out")"
{
  printf '\x00\x00\x00\x00\x20\x00\x00\x00\xff\xff\x00\x00\xff\xff\x00\x00'; head -c 16 /dev/zero
  le32 "$size"; printf '\x20\x00\x00\x00\xff\xff\xbb\x0e\xff\xff\x65\x00'
  printf '\x00\x00\x00\x00\x30\x00\x00\x00\x00\x00\x00\x00\x00\x00\x00\x00'
  head -c "$offset" /dev/zero | tr '\0' ' '; cat "$src"; head -c $(( (4 - size % 4) % 4 )) /dev/zero
} > "$out"
