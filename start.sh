#!/usr/bin/env bash
# Starts the portal's stand-in, then builds and starts the program under Mono (in Xvfb when there
# is no display); the arguments go to the program, such as -autostart.
set -e
cd "$(dirname "$0")"
bash stubs/portail/start.sh
dotnet build src/monLMessenger.vbproj -v q -nologo -o src/bin/out
export MONO_IOMAP=all
[ -n "$DISPLAY" ] || exec xvfb-run -a mono src/bin/out/L.Messenger.exe "$@"
exec mono src/bin/out/L.Messenger.exe "$@"
