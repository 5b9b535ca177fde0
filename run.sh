#!/usr/bin/env bash
# Starts Lola here: builds it and the stand-in game programs, lays out a stand-in game folder (once)
# and the registry file that points at it, then runs the program under Mono, under Xvfb when there
# is no display. The game folder lies under a folder named "c:", as Wine names its drives, since
# launch takes the drive from the last ":" of its path.
set -e
top=$(cd "$(dirname "$0")" && pwd)
root=${LOLA_GAME_ROOT:-$top/.game}
game=$root/c:/NWN
for project in src/NWNLaunchandLog.vbproj stubs/nwn/nwmain.vbproj; do
  dotnet build -nologo -v q "$top/$project" >/dev/null || dotnet build -nologo -v q "$top/$project"
done
if [ ! -d "$game" ]; then
  mkdir -p "$game/logs"
  cp "$top"/stubs/nwn/{chitin.key,xp1.key,xp2.key,nwn.ini,nwnplayer.ini} "$game"
fi
for program in nwmain nwtoolset; do cp "$top/stubs/nwn/bin/Debug/net48/nwmain.exe" "$game/$program.exe"; done
printf 'Windows Registry Editor Version 5.00\n\n[HKEY_LOCAL_MACHINE\\Software\\BioWare\\NWN\\Neverwinter]\n"Location"="%s"\n' \
  "$(printf '%s' "$game" | sed 's/\\/\\\\/g; s/"/\\"/g')" > "$root/lola.reg"
export LOLA_REGISTRY=$root/lola.reg MONO_IOMAP=all
exe=$top/src/bin/Debug/net48/NWNLaunchandLog.exe
if [ -n "$DISPLAY" ]; then exec mono "$exe" "$@"; else exec xvfb-run -a mono "$exe" "$@"; fi
