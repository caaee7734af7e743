-- Stand-in for the chat (Bark) XMPP server: Debian's prosody on loopback, plain-text auth, no TLS.
-- start.sh copies this file into a temporary directory (BARK_DIR) that holds the data, log and groups file.
data_path = ENV_BARK_DIR .. "/data"
pidfile = ENV_BARK_DIR .. "/prosody.pid"
log = { info = ENV_BARK_DIR .. "/prosody.log" }
certificates = ENV_BARK_DIR
interfaces = { "127.0.0.1" }
c2s_ports = { 5222 }
c2s_require_encryption = false
allow_unencrypted_plain_auth = true
authentication = "internal_plain"
modules_enabled = { "roster", "saslauth", "disco", "ping", "groups", "offline" }
modules_disabled = { "s2s", "tls" }
groups_file = ENV_BARK_DIR .. "/groups.txt"

VirtualHost(ENV_BARK_DOMAIN)
