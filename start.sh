#!/usr/bin/env bash
# Starts the program on this machine with its stand-ins from stubs/: builds it, lets the Media
# Center stand-in create UrlToCoverArt.dat, starts the search stand-in over stubs/covers on
# 127.0.0.1:$PORT (8731 unless set), points WMCAAU_net_bing_api at it and stops it at the end.
set -e
cd "$(dirname "$0")"
port=${PORT:-8731}
for project in src stubs/MediaCenter stubs/SearchService; do dotnet build -nologo -v q "$project"; done
export MONO_IOMAP=all
mono stubs/MediaCenter/bin/Debug/net48/MediaCenter.exe
mono stubs/SearchService/bin/Debug/net48/SearchService.exe "$port" stubs/covers &
search=$!
trap 'kill $search' EXIT
sed -i "s#<value>http://[^<]*</value>#<value>http://127.0.0.1:$port/soap.asmx</value>#" src/bin/Debug/net48/WMCAlbumArtUtility.exe.config
mono src/bin/Debug/net48/WMCAlbumArtUtility.exe
