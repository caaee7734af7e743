#!/bin/bash
# Starts the program under Mono as on the hand-held: the coredll stand-in (stubs/native, mapped by
# dllmap), the storage card "\Storage Card" holding host.ini and settings.ini, and a registry that
# survives restarts. Uses $DISPLAY when set, else xvfb-run.  Usage: ./run.sh [program arguments]
set -e
ROOT=$(cd "$(dirname "$0")" && pwd)
BIN=$ROOT/004_melviRel/src/bin/Debug/net48
DATA=${MELVIREL_DATA:-$HOME/.melviRel}
CARD="$DATA/Storage Card"
PORT=${SERVER_PORT:-8080}

[ -f "$BIN/melviRel.exe" ] || dotnet build "$ROOT/melviRel.slnx"
mkdir -p "$CARD" "$DATA/registry"
[ -f "$CARD/host.ini" ] || printf 'hostoverride=127.0.0.1:%s\r\n' "$PORT" > "$CARD/host.ini"
[ -f "$CARD/settings.ini" ] || printf '127.0.0.1\r\nhttp://127.0.0.1:%s/Printing/Printing.asmx\r\n' "$PORT" > "$CARD/settings.ini"
# Common.GetStorageDirectory looks for the card in the device's root "\", which is "/" here.
if [ -L "/Storage Card" ] || [ ! -e "/Storage Card" ]; then ln -sfn "$CARD" "/Storage Card"; fi

# --- the warehouse server stand-in (stubs/server) starts here, on 127.0.0.1:$PORT; stop it after the program ---

export MONO_IOMAP=all MONO_REGISTRY_PATH="$DATA/registry"
cd "$BIN"
if [ -n "$DISPLAY" ]; then mono melviRel.exe "$@"; else xvfb-run -a -s "-screen 0 800x600x24" mono melviRel.exe "$@"; fi
