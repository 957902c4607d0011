#!/usr/bin/env bash
# Builds and starts the PA900 Screen Editor under Mono (in Xvfb when there is no display), with the
# instrument stand-in and the serial bridge running and the modem-line library preloaded.
cd "$(dirname "$0")"
dotnet build src/PA900ScreenEditor.vbproj -nologo -v q || exit 1
. stubs/start-standins.sh
display=()
[ -z "${DISPLAY:-}" ] && display=(xvfb-run -a -s "-screen 0 1280x1024x24")
"${display[@]}" env LD_PRELOAD="$MODEMLINES" mono src/bin/Debug/net48/PA900ScreenEditor.exe
