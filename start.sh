#!/usr/bin/env bash
# Builds the program, starts the date-page stand-in (stubs/DateSite) and then the program from its
# output folder; the stand-in is stopped when the program exits.
set -e
cd "$(dirname "$0")"
PORT=${PORT:-8642}
dotnet build src/islamicDates.vbproj -v q -nologo
dotnet build stubs/DateSite/DateSite.vbproj -v q -nologo
mono stubs/DateSite/bin/Debug/net48/DateSite.exe "$PORT" &
SITE=$!
trap 'kill $SITE' EXIT
cd src/bin/Debug/net48
LANG=C.UTF-8 http_proxy=http://127.0.0.1:$PORT mono islamicDates.exe
