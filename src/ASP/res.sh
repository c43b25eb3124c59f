#!/usr/bin/env bash
# Wraps the page's view (its string resource, read by offset) into a Win32 .res file:
# an empty 32-byte entry, then the entry of type 0xEBB and name id 101 that ASP.NET reads.
set -e
view=$1 out=$2
n=$(stat -c %s "$view")
le32() { printf "\\x$(printf %02x $(($1 & 255)))\\x$(printf %02x $((($1 >> 8) & 255)))\\x$(printf %02x $((($1 >> 16) & 255)))\\x$(printf %02x $((($1 >> 24) & 255)))"; }
{
  printf '\0\0\0\0\x20\0\0\0\xff\xff\0\0\xff\xff\0\0\0\0\0\0\0\0\0\0\0\0\0\0\0\0\0\0'
  le32 "$n"
  printf '\x20\0\0\0\xff\xff\xbb\x0e\xff\xff\x65\0\0\0\0\0\x30\0\0\0\0\0\0\0\0\0\0\0'
  cat "$view"
  printf '\0\0\0' | head -c $(( (4 - n % 4) % 4 ))
} > "$out"
