#!/usr/bin/env bash
# Starts the program under Mono with its stand-ins: the update server stand-in on 127.0.0.1
# (reached through http_proxy), regedit and explorer stand-ins first on PATH, a display (Xvfb when
# none is set) and a stand-in Windows environment outside the repo (SGB_DEMO, default
# ~/sgb-demo) whose folders lie under a directory named "C:". The server stops when the program closes.
# Mono runs a program named like a web address for Process.Start(<address>), so each address in
# src/*.vb gets a link to the browser stand-in (stubs/browser) at <SGB_DEMO>/web/<n>/<address>, one
# folder an address, added to the end of PATH in sorted order: "http://backuptool.example" is a file
# in its folder and a folder in the forum's, so the shorter address's folder comes first.
set -eu
root=$(cd "$(dirname "$0")" && pwd)
demo=${SGB_DEMO:-$HOME/sgb-demo}
port=${SGB_PORT:-8642}
out=$root/src/bin/Debug/net48

for project in src/SaveGameBackupnet.vbproj stubs/UpdateServer/UpdateServer.vbproj stubs/regedit/regedit.vbproj; do
  dir=$root/$(dirname "$project")/bin/Debug/net48
  [ -n "$(ls "$dir"/*.exe 2>/dev/null)" ] || dotnet build "$root/$project" -nologo -v q
done

# Windows-style values ("\" joined) and the folders they name on disk.
win="$demo/C:"
export userprofile="$win\\Users\\demo"
export appdata="$userprofile\\AppData\\Roaming"
export localappdata="$userprofile\\AppData\\Local"
export allusersprofile="$win\\ProgramData"
export ProgramFiles="$win\\Program Files"
export HOME="$userprofile\\Documents"
export MONO_REGISTRY_PATH="$demo/registry"
export MONO_IOMAP=all
export PATH="$root/stubs/path:$PATH"
export http_proxy="http://127.0.0.1:$port"
unix() { printf '%s' "$1" | tr '\\' '/'; }
steam="$ProgramFiles\\Steam"

if [ ! -d "$demo" ]; then
  for f in "$HOME\\My Games\\Star Voyager\\Saves\\slot1.sav" "$HOME\\My Games\\Star Voyager\\options.ini" \
           "$appdata\\Lost Kingdom\\hero.sav" "$appdata\\Lost Kingdom\\Profiles\\ada.prf" \
           "$appdata\\Lost Kingdom\\session.tmp" "$appdata\\Lost Kingdom\\Cache\\map.bin" \
           "$win\\Games\\Crystal Racer\\Saves\\track.sav" "$ProgramFiles\\Mountain Drive\\Saves\\route.sav" \
           "$steam\\steamapps\\common\\Frontier Farm\\save\\farm.sav" "$steam\\steamapps\\220\\shadercache\\cache.bin" \
           "$steam\\userdata\\1001\\440\\remote\\cloud.sav" "$localappdata\\Tide Editor\\Settings\\editor.cfg" \
           "$appdata\\Macromedia\\Flash Player\\#SharedObjects\\X1\\puzzlegarden.example\\garden.sol" \
           "$HOME\\Paper Fleet\\Saves\\fleet.sav" "$userprofile\\.paperfleet\\fleet.cfg" "$win\\Backups\\readme.txt"; do
    mkdir -p "$(dirname "$(unix "$f")")"
    echo "demo data: $(basename "$(unix "$f")")" > "$(unix "$f")"
  done
  mkdir -p "$MONO_REGISTRY_PATH" "$(unix "$HOME")"
  reg() { printf '%s' "$1" | sed 's/\\/\\\\/g'; }
  printf 'Windows Registry Editor Version 5.00\n\n[HKEY_LOCAL_MACHINE\\Software\\Valve\\Steam]\n"InstallPath"="%s"\n\n[HKEY_LOCAL_MACHINE\\Software\\Crystal Racer]\n"InstallPath"="%s"\n\n[HKEY_CURRENT_USER\\Software\\Lost Kingdom]\n"Hero"="Ada"\n"Level"=dword:0000000c\n' \
    "$(reg "$steam")" "$(reg "$win\\Games\\Crystal Racer")" > "$demo/setup.reg"
  regedit /s "$demo/setup.reg"
fi

rm -rf "$demo/web"
n=0
while IFS= read -r address; do
  n=$((n + 1))
  mkdir -p "$(dirname "$demo/web/$n/$address")"
  ln -s "$root/stubs/browser" "$demo/web/$n/$address"
  PATH="$PATH:$demo/web/$n"
done < <(grep -oh '"https\?://[^"]*"' "$root"/src/*.vb | tr -d '"' | LC_ALL=C sort -u)

mono "$root/stubs/UpdateServer/bin/Debug/net48/UpdateServer.exe" "$port" &
server=$!
trap 'kill $server 2>/dev/null' EXIT

cd "$out"
if [ -n "${DISPLAY:-}" ]; then
  mono SaveGameBackupnet.exe
else
  xvfb-run -a -s "-screen 0 1024x768x24" mono SaveGameBackupnet.exe
fi
