#!/bin/bash
# Starts the program under Mono as on the hand-held: the coredll stand-in (stubs/native, mapped by
# dllmap), the storage card "\Storage Card" holding host.ini and settings.ini, and a registry that
# survives restarts, with the server stand-ins. Uses $DISPLAY when set, else xvfb-run.
# Usage: [SERVER_PORT=8080] ./run.sh [program arguments]
set -e
ROOT=$(cd "$(dirname "$0")" && pwd)
BIN=$ROOT/004_melviRel/src/bin/Debug/net48
DATA=${MELVIREL_DATA:-$HOME/.melviRel}
CARD="$DATA/Storage Card"
SERVER=$ROOT/stubs/server/bin/Debug/net48/WarehouseServer.exe
# The port: SERVER_PORT, else that of the card's host.ini (set up by frmSetupHost), else 8080.
PORT=${SERVER_PORT:-$(sed -n 's/^hostoverride=127\.0\.0\.1:\([0-9]*\).*/\1/p' "$CARD/host.ini" 2>/dev/null | head -1)}
PORT=${PORT:-8080}

[ -f "$BIN/melviRel.exe" ] && [ -f "$SERVER" ] || dotnet build "$ROOT/melviRel.slnx"
mkdir -p "$CARD" "$DATA/registry"
# host.ini: the server and the web login (a WebAccounts row of stubs/server/seed.xml)
[ -f "$CARD/host.ini" ] || printf 'hostoverride=127.0.0.1:%s\r\nusername=warehouse\r\npassword=wh-secret\r\n' "$PORT" > "$CARD/host.ini"
[ -f "$CARD/settings.ini" ] || printf '127.0.0.1:9101\r\n127.0.0.1:%s/Printing\r\n' "$PORT" > "$CARD/settings.ini"
# Common.GetStorageDirectory looks for the card in the device's root "\", which is "/" here.
if [ -L "/Storage Card" ] || [ ! -e "/Storage Card" ]; then ln -sfn "$CARD" "/Storage Card"; fi

# The warehouse server stand-in on 127.0.0.1:$PORT and, where prosody is installed, the chat server (stubs/xmpp),
# each unless one already runs there; those started here stop when the program ends.
up() { (exec 3<> "/dev/tcp/127.0.0.1/$1") 2> /dev/null; }
PIDS=
up "$PORT" || { mono "$SERVER" "$PORT" printer=9101,9102,9103 >> "$DATA/server.log" 2>&1 & PIDS=$!; }
if command -v prosody > /dev/null && ! up 5222 && BARK=$("$ROOT/stubs/xmpp/start.sh" 2>> "$DATA/server.log"); then PIDS="$PIDS $(cat "$BARK/prosody.pid")"; fi
trap '[ -z "$PIDS" ] || kill $PIDS 2> /dev/null' EXIT
for i in $(seq 100); do up "$PORT" && break; sleep 0.2; done

# The label printers of the seed listen inside the server; stubs/native holds the device's installer (wceload).
export MONO_IOMAP=all MONO_REGISTRY_PATH="$DATA/registry" PATH="$ROOT/stubs/native:$PATH"
cd "$BIN"
# Without a display: Xvfb, and a window manager where one is installed, so that forms fill the screen as on the device.
if [ -n "$DISPLAY" ]; then mono melviRel.exe "$@"; else
  xvfb-run -a -s "-screen 0 800x600x24" bash -c '(matchbox-window-manager -use_titlebar no 2> /dev/null &); exec mono melviRel.exe "$@"' - "$@"; fi
