// Stand-in for the agsXMPP client library's XmppClientConnection: a plain-TCP XMPP client
// (stream, SASL PLAIN, resource bind, session) with only the members the program calls.
using System;
using System.Net.Sockets;
using System.Text;
using System.Threading;
using System.Xml;
using agsXMPP.Xml.Dom;
using agsXMPP.protocol.client;

namespace agsXMPP
{
    public class XmppClientConnection
    {
        public string Username, Password;
        public bool AutoRoster = true, AutoPresence = true;
        public Jid MyJID;

        public event Action<object> OnLogin;
        public event Action<object, Presence> OnPresence;
        public event Action<object, Message> OnMessage;
        public event Action<object, IQ> OnIq;
        public event Action<object, Exception> OnError;

        private readonly string server;
        private readonly int port;
        private TcpClient tcp;
        private NetworkStream stream;
        private XmlReader reader;
        private volatile bool closing;
        private readonly object sendLock = new object();
        private const string SaslNs = "urn:ietf:params:xml:ns:xmpp-sasl";

        public XmppClientConnection(string server, int port) { this.server = server; this.port = port; }

        // Connects, logs in and reads stanzas on a background thread; events are raised on that thread.
        public void Open()
        {
            closing = false;
            MyJID = new Jid(Username + "@" + server);
            new Thread(Run) { IsBackground = true, Name = "xmpp" }.Start();
        }

        public void Close()
        {
            closing = true;
            try { Write("<presence type='unavailable'/></stream:stream>"); } catch (Exception) { }
            if (tcp != null) tcp.Close();
        }

        public void Send(Element e) { Write(e.ToString()); }

        public void SendMyPresence() { Send(new Presence()); }

        private void Write(string xml)
        {
            lock (sendLock)
            {
                if (stream == null) return;
                var bytes = Encoding.UTF8.GetBytes(xml);
                stream.Write(bytes, 0, bytes.Length);
            }
        }

        private void Run()
        {
            try
            {
                tcp = new TcpClient();
                tcp.Connect(server, port);
                stream = tcp.GetStream();
                Element features = StartStream();
                if (features.SelectElements("mechanisms").Count == 0) throw new Exception("Server offers no authentication");
                string auth = Convert.ToBase64String(Encoding.UTF8.GetBytes("\0" + Username + "\0" + Password));
                Write("<auth xmlns='" + SaslNs + "' mechanism='PLAIN'>" + auth + "</auth>");
                // A refused login reaches OnError here; the library reports it through its
                // separate OnAuthError event, which this stub does not have.
                if (ReadElement().TagName != "success") throw new Exception("Authentication failed for " + MyJID.Bare);
                features = StartStream();
                Element bind = Query("<iq type='set' id='bind_1'><bind xmlns='urn:ietf:params:xml:ns:xmpp-bind'/></iq>", "bind_1");
                MyJID = new Jid(bind.SelectElements("bind")[0].SelectElements("jid")[0].Value);
                if (features.SelectElements("session").Count > 0)
                    Query("<iq type='set' id='sess_1'><session xmlns='urn:ietf:params:xml:ns:xmpp-session'/></iq>", "sess_1");
                if (OnLogin != null) OnLogin(this);
                if (AutoRoster) Write("<iq type='get' id='roster_auto'><query xmlns='jabber:iq:roster'/></iq>");
                if (AutoPresence) SendMyPresence();
                while (true)
                {
                    Element e = ReadElement();
                    try { Dispatch(e); }
                    catch (Exception ex) { if (OnError != null) OnError(this, ex); }
                }
            }
            catch (Exception ex)
            {
                if (closing) return;
                if (OnError != null) OnError(this, ex);
            }
        }

        private void Dispatch(Element e)
        {
            if (e is Message) { if (OnMessage != null) OnMessage(this, (Message)e); }
            else if (e is Presence) { if (OnPresence != null) OnPresence(this, (Presence)e); }
            else if (e is IQ) { if (OnIq != null) OnIq(this, (IQ)e); }
        }

        // Sends a stream header, reads the server's header and returns its features.
        private Element StartStream()
        {
            Write("<?xml version='1.0'?><stream:stream to='" + server +
                  "' xmlns='jabber:client' xmlns:stream='http://etherx.jabber.org/streams' version='1.0'>");
            reader = XmlReader.Create(stream, new XmlReaderSettings { IgnoreWhitespace = true, CloseInput = false });
            reader.MoveToContent();
            if (reader.LocalName != "stream") throw new Exception("No XMPP stream from " + server);
            Element features = ReadElement();
            if (features.TagName != "features") throw new Exception("No stream features from " + server);
            return features;
        }

        // Sends an IQ during login and waits for its answer; other stanzas are handled as they come.
        private Element Query(string iq, string id)
        {
            Write(iq);
            while (true)
            {
                Element e = ReadElement();
                if (!(e is IQ) || e.GetAttribute("id") != id) { Dispatch(e); continue; }
                if (((IQ)e).Type != IqType.result) throw new Exception("Login step " + id + " refused: " + e);
                return e;
            }
        }

        private Element ReadElement()
        {
            do { if (!reader.Read()) throw new Exception("Connection closed by " + server); }
            while (reader.NodeType != XmlNodeType.Element && reader.NodeType != XmlNodeType.EndElement);
            if (reader.NodeType == XmlNodeType.EndElement) throw new Exception("Stream closed by " + server);
            // A subtree reader stops at the stanza's end, so the next stanza need not have arrived yet.
            using (var sub = reader.ReadSubtree())
            {
                sub.MoveToContent();
                Element e = Element.FromXml((XmlElement)new XmlDocument().ReadNode(sub), "jabber:client");
                // A stream error is thrown and so reaches OnError; the library raises a separate
                // OnStreamError event for it, which this stub lacks.
                if (e.TagName == "error") throw new Exception("Stream error: " + e.Children[0].TagName);
                return e;
            }
        }
    }
}
