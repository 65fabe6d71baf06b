#!/bin/bash
# Starts the chart viewer (002) with the arguments given.
here="$(cd "$(dirname "$0")" && pwd)"
exe="$here/002_VisorGraficosDALVOLOR/src/bin/Release/net48/VisorGraficosDALVOLOR.exe"
[ -f "$exe" ] || dotnet build "$here/002_VisorGraficosDALVOLOR/src/VisorGraficosDALVOLOR.vbproj" -c Release -nologo -v q >&2
export MONO_IOMAP=all
if [ -n "$DISPLAY" ]; then exec mono "$exe" "$@"; else exec xvfb-run -a mono "$exe" "$@"; fi
