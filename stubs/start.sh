#!/usr/bin/env bash
# Builds DiscloViewer and its stand-in (DiscloStub.vb), starts the stand-in on 127.0.0.1:PORT with
# stubs/data, points the program's two settings at it and starts the program (under xvfb-run when
# there is no display).
set -euo pipefail
cd "$(dirname "$0")/.."
PORT=${PORT:-8085}
dotnet build src/DiscloViewer.vbproj
dotnet build stubs/DiscloStub.vbproj
sed -i "s#<value>[^<]*</value>#<value>http://127.0.0.1:$PORT/</value>#" src/bin/Debug/net48/DiscloViewer.exe.config
mono stubs/bin/Debug/net48/DiscloStub.exe "$PORT" stubs/data &
trap 'kill $!' EXIT
sleep 1
if [ -n "${DISPLAY:-}" ]; then run=(); else run=(xvfb-run -a); fi
MONO_IOMAP=all "${run[@]}" mono src/bin/Debug/net48/DiscloViewer.exe
