#!/usr/bin/env bash
# Builds and starts the program (frmPanel) under Mono.
set -euo pipefail
cd "$(dirname "$0")"
dotnet build src/RalroZo.vbproj -c Release -nologo -v q
MONO_IOMAP=all exec mono src/bin/Release/RalroZo.exe
