#!/usr/bin/env bash
# Builds SOLVENO and starts it with the instrument stand-in on COM15; arguments are the stand-in's
# settings (stubs/Instrument/Instrument.vb).
set -e
cd "$(dirname "$0")"
dotnet build src/SOLVENO.vbproj -nologo -v q >/dev/null
. stubs/Instrument/serial-line.sh src/bin/Debug/net48 "$@"
trap 'kill $instrument_pid; rm -f "$MONO_CONFIG"' EXIT
cd src/bin/Debug/net48 && MONO_IOMAP=all mono SOLVENO.exe
