#!/usr/bin/env bash
# Builds everything and runs all tests under Xvfb, with a HOME of their own.
set -e
cd "$(dirname "$0")"
for project in src stubs/MediaCenter stubs/SearchService tests; do dotnet build -nologo -v q "$project"; done
runner=$HOME/.nuget/packages/xunit.runner.console/2.9.3/tools/net472/xunit.console.exe
export HOME=$(mktemp -d) MONO_IOMAP=all
timeout 1200 xvfb-run -a mono "$runner" tests/bin/Debug/net48/WMCAlbumArtUtility.Tests.dll -parallel none -noshadow "$@"
