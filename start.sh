#!/usr/bin/env bash
# Builds LorraVik and starts it under Xvfb (the program keeps its Windows-style paths: MONO_IOMAP=all).
set -euo pipefail
cd "$(dirname "$0")"
dotnet build LorraVik/src/LorraVik.vbproj -c Release -nologo -v:q
cd LorraVik/src/bin/Release/net48
MONO_IOMAP=all xvfb-run -a -s '-screen 0 1280x1024x24' mono LorraVik.exe "$@"
