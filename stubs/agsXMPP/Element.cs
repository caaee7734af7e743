// Stand-in for the agsXMPP client library's XML stanza model (agsXMPP.Xml.Dom, agsXMPP.protocol.client, Jid):
// only the members the program calls, written from its callers.
using System.Collections;
using System.Collections.Generic;
using System.Security;
using System.Text;
using System.Xml;

namespace agsXMPP.Xml.Dom
{
    /// <summary>
    /// Holds XML stanzas as a tree of Element nodes. FromXml walks an XmlElement recursively, picks
    /// Message, Presence or IQ by tag name, records xmlns only where it differs from the parent's,
    /// and joins text and CDATA into Value. ToString writes the tree back with escaped attributes
    /// and text. Jid splits an address at its first '/' and at an '@' that comes before it.
    /// </summary>
    public class ElementList : List<Element> { }

    public class Element
    {
        public string TagName;
        public Hashtable Attributes = new Hashtable();
        public string Value = "";
        internal readonly List<Element> Children = new List<Element>();

        public Element(string tagName) { TagName = tagName; }

        public void AddChild(Element e) { Children.Add(e); }

        public string GetAttribute(string name) { return (string)Attributes[name]; }

        public ElementList SelectElements(string tagName)
        {
            var list = new ElementList();
            foreach (var c in Children) if (c.TagName == tagName) list.Add(c);
            return list;
        }

        internal Element SelectSingleElement(string tagName)
        {
            foreach (var c in Children) if (c.TagName == tagName) return c;
            return null;
        }

        public override string ToString()
        {
            var sb = new StringBuilder("<").Append(TagName);
            foreach (DictionaryEntry a in Attributes)
                sb.Append(' ').Append(a.Key).Append("='").Append(SecurityElement.Escape((string)a.Value)).Append('\'');
            if (Children.Count == 0 && Value == "") return sb.Append("/>").ToString();
            sb.Append('>').Append(SecurityElement.Escape(Value));
            foreach (var c in Children) sb.Append(c);
            return sb.Append("</").Append(TagName).Append('>').ToString();
        }

        // Builds the stanza class named by the tag from a node read off the stream.
        internal static Element FromXml(XmlElement x, string parentNs)
        {
            Element e = x.LocalName == "message" ? new protocol.client.Message()
                : x.LocalName == "presence" ? new protocol.client.Presence()
                : x.LocalName == "iq" ? new protocol.client.IQ() : new Element(x.LocalName);
            if (x.NamespaceURI != parentNs) e.Attributes["xmlns"] = x.NamespaceURI;
            foreach (XmlAttribute a in x.Attributes)
                if (a.Prefix != "xmlns" && a.Name != "xmlns") e.Attributes[a.Name] = a.Value;
            foreach (XmlNode n in x.ChildNodes)
            {
                if (n is XmlElement) e.AddChild(FromXml((XmlElement)n, x.NamespaceURI));
                else if (n is XmlText || n is XmlCDataSection) e.Value += n.Value;
            }
            return e;
        }
    }
}

namespace agsXMPP.protocol.client
{
    using agsXMPP.Xml.Dom;

    public enum MessageType { normal, chat, groupchat, headline, error }
    public enum IqType { get, set, result, error }

    public class Presence : Element { public Presence() : base("presence") { } }

    public class Message : Element
    {
        internal Message() : base("message") { }

        public Message(string to, MessageType type, string body) : base("message")
        {
            Attributes["to"] = to;
            Attributes["type"] = type.ToString();
            AddChild(new Element("body") { Value = body });
        }

        public Jid From { get { return new Jid(GetAttribute("from")); } }

        public string Body { get { var b = SelectSingleElement("body"); return b == null ? null : b.Value; } }
    }

    public class IQ : Element
    {
        public IQ() : base("iq") { }

        public IqType Type { get { return (IqType)System.Enum.Parse(typeof(IqType), GetAttribute("type")); } }

        public Element Query { get { return SelectSingleElement("query"); } }
    }
}

namespace agsXMPP
{
    public class Jid
    {
        public string User, Server, Resource;

        public Jid(string jid)
        {
            int at = jid.IndexOf('@'), slash = jid.IndexOf('/');
            if (slash >= 0) { Resource = jid.Substring(slash + 1); jid = jid.Substring(0, slash); }
            if (at >= 0 && (slash < 0 || at < slash)) { User = jid.Substring(0, at); jid = jid.Substring(at + 1); }
            Server = jid;
        }

        public string Bare { get { return User == null ? Server : User + "@" + Server; } }
    }
}
