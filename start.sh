#!/usr/bin/env bash
# Starts the program: builds it, starts the database stand-in, points the program's settings at it,
# and runs modMain.Main under Mono (pl-PL culture, under Xvfb where there is no display).
set -euo pipefail
cd "$(dirname "$0")"
dotnet build Kadry.sln -nologo -v:q
export MONO_IOMAP=all LANG=pl_PL.UTF-8 LC_ALL=pl_PL.UTF-8
cd 003_KadryApplication/src/bin/Debug
if [ -n "${DISPLAY:-}" ]; then mono KadryApplication.exe "$@"; else xvfb-run -a -s "-screen 0 1280x1024x24" mono KadryApplication.exe "$@"; fi
