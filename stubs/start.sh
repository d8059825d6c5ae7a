#!/usr/bin/env bash
# Starts GalroFen under Mono the way a user starts it, with the stand-ins of stubs/.
# Optional: GALROFEN_BACKUP=<folder> makes that folder the backup device (an external disk).
set -u
top=$(cd "$(dirname "$0")/.." && pwd)
. "$top/stubs/env.sh"
. "$top/stubs/services.sh"
exe="$top/src/bin/Release/net48/GalroFen.exe"
[ -f "$exe" ] || dotnet build "$top/src/GalroFen.vbproj" -c Release -nologo -v q || exit 1
cd "$(dirname "$exe")"
on_display mono GalroFen.exe "$@"
