#!/usr/bin/env bash
# Builds VivoWriter and the blog server stand-in, starts the stand-in on 127.0.0.1 and then the
# program, under xvfb-run where there is no display. Set BLOG_PORT to move the stand-in's port.
set -e
cd "$(dirname "$0")"
dotnet build stubs/BlogServer/BlogServer.vbproj -v q -nologo
dotnet build src/VivoWriter.vbproj -v q -nologo
export MONO_IOMAP=all
mono stubs/BlogServer/bin/Debug/net48/BlogServer.exe "${BLOG_PORT:-8080}" 1 "My Blog" jdoe password News "Tech (ID:12)" Travel &
server=$!
trap 'kill $server' EXIT
if [ -n "${DISPLAY:-}" ]; then
    mono src/bin/Debug/net48/VivoWriter.exe
else
    xvfb-run -a -s "-screen 0 480x640x24" mono src/bin/Debug/net48/VivoWriter.exe
fi
