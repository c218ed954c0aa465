#!/bin/sh
# Builds the program if needed and starts it under Mono, with the stand-ins of stubs/ beside it.
cd "$(dirname "$0")"
OUT=src/bin/Debug/net48
dotnet build src/PARBuddy.vbproj -nologo -v q >/dev/null || exit 1
install -m 755 stubs/par2.exe stubs/parbuddy.cmd "$OUT/" 2>/dev/null
mkdir -p "${XDG_CONFIG_HOME:-$HOME/.config}"
export MONO_IOMAP=all
export TEMP="${TEMP:-${TMPDIR:-/tmp}}"
if [ -n "$DISPLAY" ]; then
    exec mono "$OUT/PARBuddy.exe" "$@"
else
    exec xvfb-run -a -s "-screen 0 1280x1024x24" mono "$OUT/PARBuddy.exe" "$@"
fi
