// Stand-in for the vendor's HL7SDK runtime: base class of every CDA object. It keeps what is set on the
// object (children are made on first use) and writes the object as CDA R2 XML (urn:hl7-org:v3).
using System;
using System.Collections;
using System.Collections.Generic;
using System.Globalization;
using System.IO;
using System.Text;
using System.Xml;

namespace HL7SDK
{
    public enum PropKind { Attr, Elem, Text, Items, Skip }

    public sealed class PropMeta
    {
        public readonly string Name;
        public readonly string XmlName;
        public readonly PropKind Kind;
        public readonly Type Type;

        public PropMeta(string name, string xmlName, PropKind kind, Type type)
        {
            Name = name;
            XmlName = xmlName;
            Kind = kind;
            Type = type;
        }
    }

    public abstract class HL73Object
    {
        internal const string V3 = "urn:hl7-org:v3";
        internal const string Xsi = "http://www.w3.org/2001/XMLSchema-instance";

        private readonly Dictionary<string, object> values = new Dictionary<string, object>();
        private object parent;

        internal abstract Type Primary { get; }
        internal abstract string Tag { get; }
        internal abstract PropMeta[] Meta { get; }

        protected T GetValue<T>(string name)
        {
            object v;
            return values.TryGetValue(name, out v) && v != null ? (T)v : default(T);
        }

        protected T GetOrCreate<T>(string name, Func<T> make) where T : class
        {
            object v;
            if (!values.TryGetValue(name, out v) || v == null)
            {
                v = make();
                SetValue(name, v);
            }
            return (T)v;
        }

        protected internal void SetValue(string name, object value)
        {
            values[name] = value;
            Adopt(value, this);
        }

        internal static void Adopt(object child, object owner)
        {
            var o = child as HL73Object;
            if (o != null) o.parent = owner;
            var c = child as Cda.CdaCollection;
            if (c != null) c.Owner = owner;
        }

        public string Xml
        {
            get
            {
                var sb = new StringBuilder();
                using (var w = XmlWriter.Create(sb, new XmlWriterSettings { OmitXmlDeclaration = true, ConformanceLevel = ConformanceLevel.Fragment }))
                {
                    WriteTo(w, Tag, null, true);
                }
                return sb.ToString();
            }
        }

        public bool Lazy { get; set; }

        public IHL73ObjectCollection ChildObjects
        {
            get
            {
                var list = new List<IHL73Object>();
                foreach (var m in Meta)
                {
                    object v;
                    if (!values.TryGetValue(m.Name, out v) || v == null) continue;
                    if (v is IHL73Object) list.Add((IHL73Object)v);
                    else if (v is Cda.CdaCollection)
                        foreach (var i in ((Cda.CdaCollection)v).List)
                            if (i is IHL73Object) list.Add((IHL73Object)i);
                }
                return new ObjectList(list);
            }
        }

        /// <summary>
        /// In this stub Clone always throws NotSupportedException, where the HL7SDK class returns a
        /// copy of the object.
        /// </summary>
        public IHL73Object Clone()
        {
            throw new NotSupportedException();
        }

        public IHL73Object Parent
        {
            get
            {
                var c = parent as Cda.CdaCollection;
                return c != null ? c.Owner as IHL73Object : parent as IHL73Object;
            }
        }

        /// <summary>Test for equality of XML data.</summary>
        public override bool Equals(object obj)
        {
            if (ReferenceEquals(this, obj)) return true;
            var o = obj as HL73Object;
            return o != null && o.GetType() == GetType() && o.Xml == Xml;
        }

        public override int GetHashCode()
        {
            return System.Runtime.CompilerServices.RuntimeHelpers.GetHashCode(this);
        }

        internal bool IsEmpty()
        {
            foreach (var m in Meta)
            {
                object v;
                if (m.Kind == PropKind.Skip || !values.TryGetValue(m.Name, out v) || v == null) continue;
                if (v is HL73Object) { if (!((HL73Object)v).IsEmpty()) return false; }
                else if (v is Cda.CdaCollection) { if (!((Cda.CdaCollection)v).IsEmpty()) return false; }
                else if (Format(m.Name, v) != null) return false;
            }
            return true;
        }

        private string Format(string name, object v)
        {
            object spec;
            if (values.TryGetValue(name + "Specified", out spec) && spec is bool && !(bool)spec) return null;
            if (v == null) return null;
            if (v is string) return (string)v;
            if (v is bool) return (bool)v ? "true" : "false";
            if (v is Enum) return v.ToString();
            if (v is DateTime) return ((DateTime)v).ToString("yyyyMMddHHmmss", CultureInfo.InvariantCulture);
            if (v is byte[]) return Convert.ToBase64String((byte[])v);
            if (v is IFormattable) return ((IFormattable)v).ToString(null, CultureInfo.InvariantCulture);
            return v.ToString();
        }

        internal void WriteTo(XmlWriter w, string name, Type declared, bool root)
        {
            w.WriteStartElement(name, V3);
            if (root) w.WriteAttributeString("xmlns", "xsi", null, Xsi);
            if (declared != null && declared != Primary) w.WriteAttributeString("type", Xsi, GetType().Name);
            foreach (var m in Meta)
            {
                object v;
                if (m.Kind != PropKind.Attr || !values.TryGetValue(m.Name, out v)) continue;
                var s = Format(m.Name, v);
                if (s != null) w.WriteAttributeString(m.XmlName, s);
            }
            foreach (var m in Meta)
            {
                object v;
                if (!values.TryGetValue(m.Name, out v) || v == null) continue;
                switch (m.Kind)
                {
                    case PropKind.Elem:
                        var o = v as HL73Object;
                        if (o != null && !o.IsEmpty()) o.WriteTo(w, m.XmlName, m.Type, false);
                        var c = v as Cda.CdaCollection;
                        if (c != null)
                            foreach (var i in c.List)
                            {
                                var io = i as HL73Object;
                                if (io != null && !io.IsEmpty()) io.WriteTo(w, m.XmlName, c.ItemType, false);
                            }
                        break;
                    case PropKind.Items:
                        foreach (var i in ((Cda.CdaCollection)v).List)
                        {
                            var io = i as HL73Object;
                            if (io != null) { if (!io.IsEmpty()) io.WriteTo(w, io.Tag, null, false); }
                            else if (i != null) w.WriteString(i.ToString());
                        }
                        break;
                    case PropKind.Text:
                        w.WriteString(Format(m.Name, v) ?? "");
                        break;
                }
            }
            w.WriteEndElement();
        }

        internal void Save(string path, string rootName)
        {
            var settings = new XmlWriterSettings { Indent = true, Encoding = new UTF8Encoding(false) };
            using (var w = XmlWriter.Create(path, settings))
            {
                w.WriteStartDocument();
                WriteTo(w, rootName, null, true);
                w.WriteEndDocument();
            }
        }

        private sealed class ObjectList : IHL73ObjectCollection
        {
            private readonly List<IHL73Object> items;
            public ObjectList(List<IHL73Object> items) { this.items = items; }
            public int Count { get { return items.Count; } }
            public IHL73Object this[int index] { get { return items[index]; } }
            public IEnumerator GetEnumerator() { return items.GetEnumerator(); }
        }
    }
}
