#!/usr/bin/env bash
# Builds, brings up PostgreSQL and the SQL Server stand-in (loading the databases where missing),
# then starts the program (frmPanel) under Mono.
set -euo pipefail
cd "$(dirname "$0")"
dotnet build RalroZo.sln -c Release -nologo -v q
bash db/hazirla.sh
bash stubs/Smtp/smtp.sh
MONO_IOMAP=all LANG=tr_TR.UTF-8 exec mono src/bin/Release/RalroZo.exe
