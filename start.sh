#!/usr/bin/env bash
# Builds the program and starts it under Mono.
set -euo pipefail
cd "$(dirname "$0")"
dotnet build -nologo -v q -clp:NoSummary src/AliBayZon.vbproj
mono src/bin/Debug/net48/AliBayZon.exe
