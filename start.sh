#!/usr/bin/env bash
# Starts BookShelfApplication in the current folder, where it reads and writes settings.xml,
# BookShelf.csv, CoverImage/ and UserData.csv. Build it first (see README.md).
here="$(cd "$(dirname "$0")" && pwd)"
export MONO_IOMAP=all LANG=ja_JP.UTF-8
exec mono "$here/src/bin/Debug/net48/BookShelfApplication.exe" "$@"
