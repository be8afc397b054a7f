#!/usr/bin/env bash
# Starts the program: MariaDB and the CUPS-PDF printer up, the solution built, the main window
# under Mono (inside xvfb-run where there is no display).
set -e
cd "$(dirname "$0")"
bash .ci/services
dotnet build src/App.vbproj -nologo -v q
export MONO_IOMAP=all
if [ -z "$DISPLAY" ]; then
  exec xvfb-run -a -s "-screen 0 1600x1000x24" mono src/bin/Debug/net48/App.exe "$@"
fi
exec mono src/bin/Debug/net48/App.exe "$@"
