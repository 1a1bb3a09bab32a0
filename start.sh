#!/usr/bin/env bash
# Starts H7630DK: its database (db.sh), a build, then the program under Mono.
set -euo pipefail
cd "$(dirname "$0")"
./db.sh
dotnet build src -c Release -o out -v q -nologo
cd out && MONO_IOMAP=all exec mono H7630DK.exe
