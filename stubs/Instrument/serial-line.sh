# Sourced by start.sh and test.sh. Gives mono a copy of its config in which MonoPosixHelper's
# set_signal does nothing (SerialPort sets DTR, which a pty refuses), builds the instrument stand-in
# and, when a folder is given, starts socat with the stand-in on the far end of a pty linked as COM15
# in that folder; the other arguments are the stand-in's settings.
here=$(cd "$(dirname "${BASH_SOURCE[0]}")" && pwd)
export MONO_CONFIG=$(mktemp)
sed '/<dllmap dll="MonoPosixHelper"/i <dllmap dll="MonoPosixHelper"><dllentry name="set_signal" target="abs"/></dllmap>' /etc/mono/config > "$MONO_CONFIG"
export INSTRUMENT_EXE="$here/bin/Debug/net48/Instrument.exe"
dotnet build "$here/Instrument.vbproj" -nologo -v q >/dev/null
if [ -n "$1" ]; then
    socat pty,raw,echo=0,link="$1/COM15" EXEC:"mono $INSTRUMENT_EXE${2:+ ${*:2}}" &
    instrument_pid=$!
fi
