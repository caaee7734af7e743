#!/bin/bash
# Starts the chat (Bark) stand-in server: prosody on 127.0.0.1:5222, in a temporary directory (or the one given).
# Its users are the server stand-in's seed users (stubs/server/seed.xml) that have a MainUsername: the program logs
# in with that name, "@" written "#", as user and password, on the domain of the setting APP_BARK_SERVER. All are in
# one group, so each has the others as contacts (subscription both). Stop: kill $(cat $BARK_DIR/prosody.pid)
set -e
HERE=$(cd "$(dirname "$0")" && pwd)
SEED=$HERE/../server/seed.xml
(exec 3<>/dev/tcp/127.0.0.1/5222) 2>/dev/null && { echo "port 5222 is taken (a system prosody? service prosody stop)" >&2; exit 1; }
export BARK_DIR=${1:-$(mktemp -d /tmp/bark.XXXXXX)}
attr() { sed -n "s/.* $1=\"\([^\"]*\)\".*/\1/p" <<< "$2"; }
export BARK_DOMAIN=$(attr Value "$(grep 'Name="APP_BARK_SERVER"' "$SEED")")
mkdir -p "$BARK_DIR/data"
cp "$HERE/prosody.cfg.lua" "$BARK_DIR/"
{ echo "[Warehouse]"
  sed -n '/<table name="Users"/,/<\/table>/p' "$SEED" | grep ' MainUsername="' | while read -r row; do
    echo "$(attr MainUsername "$row" | tr @ '#')@$BARK_DOMAIN=$(attr FirstName "$row") $(attr LastName "$row")"
  done; } > "$BARK_DIR/groups.txt"
CFG="$BARK_DIR/prosody.cfg.lua"
AS=()
# prosody refuses to run as root: run it as the prosody user of the Debian package.
if [ "$(id -u)" = 0 ]; then chown -R prosody:prosody "$BARK_DIR"; AS=(runuser -u prosody -- env BARK_DIR="$BARK_DIR" BARK_DOMAIN="$BARK_DOMAIN"); fi
grep -o "^[^=[]*@$BARK_DOMAIN" "$BARK_DIR/groups.txt" | while read -r jid; do
  u=${jid%@*}; "${AS[@]}" prosodyctl --config "$CFG" register "$u" "$BARK_DOMAIN" "$u"
done
"${AS[@]}" prosody -F --config "$CFG" >/dev/null 2>&1 &
for i in $(seq 50); do
  (exec 3<>/dev/tcp/127.0.0.1/5222) 2>/dev/null && { echo "$BARK_DIR"; exit 0; }
  sleep 0.2
done
echo "prosody did not start, see $BARK_DIR/prosody.log" >&2; exit 1
