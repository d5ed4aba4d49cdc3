#!/usr/bin/env bash
# Starts the stand-ins in stubs/ and the browser under Mono. Closing the browser (or Ctrl+C) stops the stand-ins.
set -euo pipefail
root="$(cd "$(dirname "$0")" && pwd)"
dotnet build "$root/stubs/GameListService/GameListService.vbproj" -nologo -v q
dotnet build "$root/src/aa285browser.vbproj" -nologo -v q
# The stand-in data names one game server by host name; it resolves through /etc/hosts.
grep -q "practice.gameservers.example" /etc/hosts || echo "127.0.0.2 practice.gameservers.example" >> /etc/hosts
mono "$root/stubs/GameListService/bin/Debug/net48/GameListService.exe" 8077 &
trap 'kill $! 2>/dev/null' EXIT
# The cmd.exe stand-in (stubs/cmd) comes first on PATH.
export http_proxy=http://127.0.0.1:8077 MONO_IOMAP=all PATH="$root/stubs/cmd:$PATH"
# The program starts from a game folder (System\ArmyOps.exe, Maps\): a working copy of stubs/game in run/.
[ -d "$root/run/game" ] || { mkdir -p "$root/run" && cp -a "$root/stubs/game" "$root/run/game"; }
cd "$root/run/game"
mono "$root/src/bin/Debug/net48/aa285browser.exe"
