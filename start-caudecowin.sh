#!/bin/bash
# Starts the flow program (001) with the arguments given.
here="$(cd "$(dirname "$0")" && pwd)"
exe="$here/001_Caudecowin/src/bin/Release/net48/Caudecowin.exe"
[ -f "$exe" ] || dotnet build "$here/001_Caudecowin/src/Caudecowin.vbproj" -c Release -nologo -v q >&2
export MONO_IOMAP=all
if [ -n "$DISPLAY" ]; then exec mono "$exe" "$@"; else exec xvfb-run -a mono "$exe" "$@"; fi
