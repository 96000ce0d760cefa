#!/usr/bin/env bash
# Starts one of the suite's programs under Mono: bash start.sh <program> [args]
#   bash start.sh TelnoNor <program to start after the update>
set -u
cd "$(dirname "$0")"
case "${1:-}" in
  TelnoNor) exe=006_TelnoNor/src/bin/Debug/TelnoNor.exe; proj=006_TelnoNor/src/TelnoNor.vbproj ;;
  *) echo "usage: bash start.sh TelnoNor <program>" >&2; exit 2 ;;
esac
shift
[ -f "$exe" ] || dotnet build "$proj" -nologo -v q || exit 1
export MONO_IOMAP=all
if [ -n "${DISPLAY:-}" ]; then mono "$exe" "$@"; else xvfb-run -a mono "$exe" "$@"; fi
