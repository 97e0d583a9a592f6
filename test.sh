#!/usr/bin/env bash
# Installs what is missing, builds the site and runs the tests (they start the site with start.sh).
set -eu
here=$(cd "$(dirname "$0")" && pwd)
bash "$here/install.sh"
bash "$here/build.sh"
dotnet test "$here/tests/App.Tests/App.Tests.vbproj" -nologo
dotnet test "$here/tests/Mvc.Tests/Mvc.Tests.csproj" -nologo
