#!/usr/bin/env bash
# Starts BookShelfApplication in the current folder, where it reads and writes settings.xml,
# BookShelf.csv, CoverImage/ and UserData.csv, with the stand-in server of stubs/server on
# 127.0.0.1 (port STANDIN_PORT, 8089 when unset) and the settings' web addresses pointed at it.
# Build it first (see README.md).
here="$(cd "$(dirname "$0")" && pwd)"
port="${STANDIN_PORT:-8089}"
site="http://127.0.0.1:$port"
mono "$here/stubs/server/bin/Debug/net48/StandInServer.exe" "$port" > standin.log 2>&1 &
server=$!
trap 'kill $server 2>/dev/null' EXIT
if [ -f settings.xml ]; then
    sed -i -e "s#<strRakutenAPIURL>[^<]*<#<strRakutenAPIURL>$site/rws/3.0/rest?<#" \
           -e "s#<strAmazonAPIURL>[^<]*<#<strAmazonAPIURL>$site/onca/xml<#" \
           -e "s#<strAmazonURL>[^<]*<#<strAmazonURL>$site<#" settings.xml
else
    echo "First start in this folder: settings.xml is made with the services' real addresses;" \
         "start again to point them at the stand-in server." >&2
fi
MONO_IOMAP=all LANG=ja_JP.UTF-8 mono "$here/src/bin/Debug/net48/BookShelfApplication.exe" "$@"
