#!/usr/bin/env bash
# Starts the program against the short-link stand-in: builds what is missing, starts the stand-in
# on 127.0.0.1:8765 (the port stubs/UrlTypes.txt names), runs the program with stubs/ as its
# current directory so that it reads stubs/UrlTypes.txt, and stops the stand-in when it closes.
set -e
cd "$(dirname "$0")"
[ -f bin/Debug/net48/ShortLinkStub.exe ] || dotnet build stubs.vbproj
[ -f ../src/bin/Debug/net48/part.exe ] || dotnet build ../src/part.vbproj
mono bin/Debug/net48/ShortLinkStub.exe 8765 &
trap 'kill $!' EXIT
mono ../src/bin/Debug/net48/part.exe
