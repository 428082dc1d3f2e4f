#!/usr/bin/env bash
# Builds SOLVENO and runs its tests under Mono on an X display of their own (xvfb-run), with the
# serial-line setup of stubs/Instrument/serial-line.sh; the tests start the instrument stand-in.
set -e
cd "$(dirname "$0")"
. stubs/Instrument/serial-line.sh ""
trap 'rm -f "$MONO_CONFIG"' EXIT
MONO_IOMAP=all xvfb-run -a -s "-screen 0 1280x1024x24" dotnet test tests/SOLVENO.Tests.vbproj "$@"
