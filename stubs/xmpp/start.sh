#!/bin/bash
# Starts the chat (Bark) stand-in server: prosody on 127.0.0.1:5222, domain "localhost", in a temporary directory.
# Every user in groups.txt is registered with his user name as password (the program logs in that way);
# groups.txt gives each member the others as contacts (subscription both). Stop: kill $(cat $BARK_DIR/prosody.pid)
set -e
HERE=$(cd "$(dirname "$0")" && pwd)
(exec 3<>/dev/tcp/127.0.0.1/5222) 2>/dev/null && { echo "port 5222 is taken (a system prosody? service prosody stop)" >&2; exit 1; }
export BARK_DIR=${1:-$(mktemp -d /tmp/bark.XXXXXX)}
mkdir -p "$BARK_DIR/data"
cp "$HERE/prosody.cfg.lua" "$HERE/groups.txt" "$BARK_DIR/"
CFG="$BARK_DIR/prosody.cfg.lua"
AS=()
# prosody refuses to run as root: run it as the prosody user of the Debian package.
if [ "$(id -u)" = 0 ]; then chown -R prosody:prosody "$BARK_DIR"; AS=(runuser -u prosody -- env BARK_DIR="$BARK_DIR"); fi
grep -o '^[^=[]*@localhost' "$HERE/groups.txt" | while read -r jid; do
  u=${jid%@*}; "${AS[@]}" prosodyctl --config "$CFG" register "$u" localhost "$u"
done
"${AS[@]}" prosody -F --config "$CFG" >/dev/null 2>&1 &
for i in $(seq 50); do
  (exec 3<>/dev/tcp/127.0.0.1/5222) 2>/dev/null && { echo "$BARK_DIR"; exit 0; }
  sleep 0.2
done
echo "prosody did not start, see $BARK_DIR/prosody.log" >&2; exit 1
