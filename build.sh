#!/usr/bin/env bash
# Builds the site into 005_ASP/src/bin: the stand-in toolkit, App (Visual Basic) and Mvc (C#).
set -eu
here=$(cd "$(dirname "$0")" && pwd)
dotnet build "$here/Mvc/Mvc.csproj" -nologo -v q
