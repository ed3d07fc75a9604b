#!/usr/bin/env bash
# Builds the site and the tests, starts the site on a fresh database, runs the tests against it and stops it.
set -e
cd "$(dirname "$0")/.."
bash start.sh --fresh-db
trap 'kill $(cat .run/fastcgi.pid .run/nginx.pid) 2>/dev/null' EXIT
dotnet build tests/Tests.vbproj -nologo -v q
mono "${NUGET_PACKAGES:-$HOME/.nuget/packages}"/xunit.runner.console/2.9.3/tools/net48/xunit.console.exe tests/bin/Tests.dll -noshadow -noappdomain
