#!/bin/bash
# Installs what is missing, builds and starts the site (start.sh), then runs the tests against it.
set -e
cd "$(dirname "$0")"
bash start.sh
dotnet test tests/Tests.vbproj
