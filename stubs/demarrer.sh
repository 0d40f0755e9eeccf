#!/usr/bin/env bash
# Starts ralterix with its stand-ins: builds if needed, lays out a stand-in game folder in ~/ralterix-jeu, starts
# the update and map server stand-in on 127.0.0.1 (map password: ralterix) on ~/ralterix-serveur, a copy of its
# sample folder, and points http_proxy and https_proxy at it, trusting its certificate (~/ralterix-serveur.pem).
set -eu
racine=$(cd "$(dirname "$0")/.." && pwd)
sortie=$racine/004_ralterix/src/bin/Debug/net48
webkit=$racine/stubs/mono-webkit/bin/Debug/net48
shell=$racine/stubs/jeu/bin/Debug/net48/Shell.exe
[ -f "$sortie/ralterix.exe" ] && [ -f "$sortie/liburlmon.so" ] && [ -f "$webkit/mono-webkit.dll" ] && [ -f "$shell" ] ||
    dotnet build "$racine/ralterix.slnx"
jeu=$HOME/ralterix-jeu
if [ ! -d "$jeu" ]; then
    mkdir -p "$jeu/Sim/Scenarios/Multiplayer" "$jeu/Shell"
    : > "$jeu/Sim/Sim.exe"
    cp "$shell" "$jeu/Shell/Shell.exe"
fi
[ -d "$HOME/ralterix-serveur" ] || cp -r "$racine/stubs/serveur-maj/www" "$HOME/ralterix-serveur"
port=$(python3 -c 'import socket; s = socket.socket(); s.bind(("127.0.0.1", 0)); print(s.getsockname()[1])')
python3 "$racine/stubs/serveur-maj/serveur.py" --port "$port" --dossier "$HOME/ralterix-serveur" --pass ralterix \
    --certificat "$HOME/ralterix-serveur.pem" &
serveur=$!
trap 'kill $serveur' EXIT
cd "$sortie"
http_proxy=http://127.0.0.1:$port https_proxy=http://127.0.0.1:$port CURL_CA_BUNDLE=$HOME/ralterix-serveur.pem MONO_IOMAP=all MONO_BROWSER_ENGINE=webkit MONO_PATH=$webkit mono ralterix.exe
