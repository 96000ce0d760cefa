#!/usr/bin/env bash
# Starts one of the suite's programs under Mono: bash start.sh <program> [args]
#   bash start.sh TelnoNor <program to start after the update>
# Programs that use the database and the web get the SQL Server and web stand-ins (stubs/), the
# config files next to the exe pointed at them, http_proxy, and the browser stand-in on PATH.
set -u
cd "$(dirname "$0")"
standins=no
case "${1:-}" in
  TelnoNor) exe=006_TelnoNor/src/bin/Debug/TelnoNor.exe; proj=006_TelnoNor/src/TelnoNor.vbproj ;;
  MiviDex) exe=005_MiviDex/src/bin/Debug/MiviDex.exe; proj=005_MiviDex/src/MiviDex.vbproj; standins=yes ;;
  ControlsExample) exe=examples/ControlsExample/bin/Debug/ControlsExample.exe; proj=examples/ControlsExample/ControlsExample.vbproj; standins=yes ;;
  *) echo "usage: bash start.sh MiviDex | ControlsExample | TelnoNor <program>" >&2; exit 2 ;;
esac
shift
[ -f "$exe" ] || dotnet build "$proj" -nologo -v q || exit 1
export MONO_IOMAP=all
if [ "$standins" = yes ]; then
  [ -f stubs/SqlServer/bin/Debug/SqlServer.dll ] && [ -f stubs/WebSources/bin/Debug/WebSources.dll ] ||
    { dotnet build stubs/SqlServer/SqlServer.csproj -nologo -v q && dotnet build stubs/WebSources/WebSources.csproj -nologo -v q; } || exit 1
  . ./stubs/standins.sh
  start_standins || exit 1
  trap stop_standins EXIT
  point_config_at_standin "$(dirname "$exe")"
  export PATH="$PWD/stubs/bin:$PATH" SELBENOR_BROWSER_LOG="${SELBENOR_BROWSER_LOG:-$PWD/browser.log}"
fi
if [ -n "${DISPLAY:-}" ]; then mono "$exe" "$@"; else xvfb-run -a mono "$exe" "$@"; fi
