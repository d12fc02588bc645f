#!/usr/bin/env bash
# Builds the program where needed and starts it under Mono; record files may follow as arguments.
set -eu
root="$(cd "$(dirname "$0")" && pwd)"
exe="$root/src/bin/Release/IxroNix.exe"
if [ ! -f "$exe" ] || [ -n "$(find "$root/src" -newer "$exe" -type f ! -path '*/bin/*' ! -path '*/obj/*' | head -1)" ]; then
  dotnet build "$root/src/IxroNix.vbproj" -c Release -nologo -v q >&2
fi
export MONO_IOMAP=all
if [ -z "${DISPLAY:-}" ]; then exec xvfb-run -a -s "-screen 0 1600x1000x24" mono "$exe" "$@"; fi
exec mono "$exe" "$@"
