#!/usr/bin/env bash
# Installs what is missing (Debian packages; NuGet packages come with the build), then builds
# the program, the fiscal processor stand-in and the tests.
set -euo pipefail
cd "$(dirname "$0")/.."
missing=()
for package in mono-complete xvfb cups printer-driver-cups-pdf poppler-utils; do
    dpkg -s "$package" >/dev/null 2>&1 || missing+=("$package")
done
if [ ${#missing[@]} -gt 0 ]; then
    apt-get update -qq
    DEBIAN_FRONTEND=noninteractive apt-get install -y -qq "${missing[@]}" >/dev/null
fi
dotnet build stubs/Pfr/Pfr.vbproj -nologo -v q
dotnet build tests/KasaMiddle.Tests/KasaMiddle.Tests.vbproj -nologo -v q
