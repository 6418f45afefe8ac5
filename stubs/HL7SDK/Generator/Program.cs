// Stand-in tooling for stubs/HL7SDK: writes Generated.cs (the concrete CDA classes) from the interfaces in HL7SDK.Cda.dll.
// Usage: dotnet run -- <HL7SDK.Cda.dll> <Generated.cs> ClinicalDocument.Save/1 IVL_TS.Init/5   (the last arguments: members written by hand)
using System.Reflection;
using System.Text;

var asm = Assembly.LoadFrom(args[0]);
var outPath = args[1];
var handwritten = new HashSet<string>(args.Skip(2));
var all = asm.GetTypes().Where(t => t.IsInterface && t.IsPublic && t.Namespace == "HL7SDK.Cda").ToDictionary(t => t.Name);
var existingNames = new HashSet<string>(asm.GetTypes().Select(t => t.Name));
var abstracts = new HashSet<string> { "IANY", "IQTY", "IDataTypeElement", "ICDAObject", "ICDAElement", "ICDACollection", "IStrucDocElement", "IBIN", "IADXP", "IENXP", "IFactory", "IGlobal", "IUtil" };
bool IsColl(Type t) => t.Name.EndsWith("Collection") && t.GetInterfaces().Any(i => i.Name == "ICDACollection");
Type ItemType(Type c)
{
    var ap = AllMembers(c).OfType<PropertyInfo>().FirstOrDefault(p => p.GetIndexParameters().Length == 1);
    if (ap != null && ap.PropertyType != typeof(object)) return ap.PropertyType;
    var en = c.GetInterfaces().FirstOrDefault(i => i.IsGenericType && i.GetGenericTypeDefinition() == typeof(IEnumerable<>));
    return en?.GetGenericArguments()[0] ?? typeof(object);
}
IEnumerable<MemberInfo> AllMembers(Type t) => new[] { t }.Concat(t.GetInterfaces()).SelectMany(i => i.GetMembers());
string ClassName(Type t) => t.Name.Substring(1);
bool Concrete(Type t) => t != null && t.IsInterface && t.Namespace == "HL7SDK.Cda" && !abstracts.Contains(t.Name);

// closure
var roots = new List<string> { "IClinicalDocument", "III", "ICE", "ICD", "IIVXB_TS", "IIVL_TS", "IParticipant1", "IPQ", "IST", "ITS", "IINT", "IBL", "IED", "ICS", "ICV", "IPN", "IAD", "ITEL", "ION" };
roots.AddRange(all.Keys.Where(n => n.StartsWith("Iadxp") || n.StartsWith("Ien") && n.Length > 3 && char.IsLower(n[3]) || n.StartsWith("IStrucDoc")));
var set = new HashSet<Type>(); var queue = new Queue<Type>();
foreach (var r in roots) if (all.TryGetValue(r, out var rt)) { set.Add(rt); queue.Enqueue(rt); } else Console.Error.WriteLine("no root " + r);
while (queue.Count > 0)
{
    var t = queue.Dequeue();
    IEnumerable<Type> next = IsColl(t) ? new[] { ItemType(t) } : AllMembers(t).OfType<PropertyInfo>().Select(p => p.PropertyType);
    foreach (var n in next) if (Concrete(n) && set.Add(n)) queue.Enqueue(n);
}
Console.Error.WriteLine($"{set.Count} classes");
foreach (var t in set) if (existingNames.Contains(ClassName(t))) Console.Error.WriteLine("collision " + t.Name);

string TN(Type t)
{
    if (t.IsByRef) return TN(t.GetElementType());
    if (t.IsArray) return TN(t.GetElementType()) + "[]";
    if (t == typeof(void)) return "void";
    var kw = new Dictionary<Type, string> { [typeof(bool)] = "bool", [typeof(string)] = "string", [typeof(int)] = "int", [typeof(double)] = "double", [typeof(decimal)] = "decimal", [typeof(object)] = "object", [typeof(byte)] = "byte", [typeof(long)] = "long", [typeof(float)] = "float", [typeof(short)] = "short", [typeof(uint)] = "uint", [typeof(ulong)] = "ulong", [typeof(ushort)] = "ushort", [typeof(sbyte)] = "sbyte" };
    if (kw.TryGetValue(t, out var k)) return k;
    if (t.IsGenericType) return "global::" + t.Namespace + "." + t.Name.Substring(0, t.Name.IndexOf('`')) + "<" + string.Join(", ", t.GetGenericArguments().Select(TN)) + ">";
    return "global::" + t.FullName.Replace('+', '.');
}
string Esc(string n) => new[] { "object", "string", "event", "operator", "base", "params", "class", "value", "default", "in", "out", "ref", "char", "int", "void" }.Contains(n) ? "@" + n : n;
string Params(MethodInfo m) => string.Join(", ", m.GetParameters().Select(p => (p.ParameterType.IsByRef ? (p.IsOut ? "out " : "ref ") : "") + TN(p.ParameterType) + " " + Esc(p.Name)));
string Args(MethodInfo m) => string.Join(", ", m.GetParameters().Select(p => (p.ParameterType.IsByRef ? (p.IsOut ? "out " : "ref ") : "") + Esc(p.Name)));
string Lower(string s) => s.Length == 0 ? s : char.ToLowerInvariant(s[0]) + s.Substring(1);
string XmlName(string prop)
{
    if (prop == "XmlId") return "ID";
    if (prop.StartsWith("As") && prop.Length > 2 && char.IsUpper(prop[2]))
    {
        var n = Lower(prop.Substring(2));
        return n switch { "person" => "assignedPerson", "authoringDevice" => "assignedAuthoringDevice", "labeledDrug" => "manufacturedLabeledDrug", "material" => "manufacturedMaterial", _ => n };
    }
    return Lower(prop);
}
string Tag(string cls)
{
    if (cls.StartsWith("adxp")) return cls.Substring(4);
    if (cls.StartsWith("en") && cls.Length > 2 && char.IsLower(cls[2])) return cls.Substring(2);
    if (cls.StartsWith("StrucDoc")) return Lower(cls.Substring(8));
    return cls;
}
bool IsValueType(Type t) => !(t.IsInterface);
var skip = new HashSet<string> { "Xml", "Lazy", "ChildObjects", "Parent" };
var skipM = new HashSet<string> { "Equals", "Clone", "ToString", "GetHashCode" };
var sb = new StringBuilder();
sb.AppendLine("// Stand-in for the vendor's HL7SDK CDA object model (the concrete classes behind the HL7SDK.Cda interfaces).");
sb.AppendLine("// Generated from the interfaces of HL7SDK.Cda.dll: each class holds what is set on it (children made on first use);");
sb.AppendLine("// HL73Object writes it as CDA R2 XML. Members the program does not reach throw NotSupportedException.");
sb.AppendLine("#pragma warning disable 0108, 0114");
sb.AppendLine("namespace HL7SDK.Cda");
sb.AppendLine("{");
foreach (var t in set.OrderBy(x => x.Name, StringComparer.Ordinal))
{
    var cls = ClassName(t);
    if (IsColl(t))
    {
        var it = ItemType(t);
        var itc = Concrete(it) && set.Contains(it) ? ClassName(it) : null;
        sb.AppendLine($"    public partial class {cls} : global::HL7SDK.Cda.CdaCollection, {TN(t)}");
        sb.AppendLine("    {");
        sb.AppendLine($"        public {cls}() : base(typeof({TN(it)})) {{ }}");
        foreach (var i in new[] { t }.Concat(t.GetInterfaces()))
        {
            if (i.Namespace != "HL7SDK.Cda" && !(i.IsGenericType)) continue;
            if (i.Name == "ICDACollection") continue;
            foreach (var m in i.GetMembers())
            {
                if (m is PropertyInfo p)
                {
                    var ip = p.GetIndexParameters();
                    if (ip.Length == 1)
                    {
                        sb.Append($"        {TN(p.PropertyType)} {TN(i)}.this[{TN(ip[0].ParameterType)} {ip[0].Name}] {{");
                        if (p.CanRead) sb.Append($" get {{ return ({TN(p.PropertyType)})List[{ip[0].Name}]; }}");
                        if (p.CanWrite) sb.Append($" set {{ SetItem({ip[0].Name}, value); }}");
                        sb.AppendLine(" }");
                    }
                    else if (p.Name == "Count") sb.AppendLine($"        int {TN(i)}.Count {{ get {{ return List.Count; }} }}");
                    else sb.AppendLine($"        {TN(p.PropertyType)} {TN(i)}.{p.Name} {{ {(p.CanRead ? "get { throw new global::System.NotSupportedException(); } " : "")}{(p.CanWrite ? "set { throw new global::System.NotSupportedException(); } " : "")}}}");
                }
                else if (m is MethodInfo mi && !mi.IsSpecialName)
                {
                    var ps = mi.GetParameters();
                    string body = mi.Name switch
                    {
                        "Delete" => "return DeleteItem(index);",
                        "Add" when ps.Length == 1 => mi.ReturnType == typeof(void) ? $"AddItem({Esc(ps[0].Name)});" : $"AddItem({Esc(ps[0].Name)}); return ({TN(mi.ReturnType)})(object){Esc(ps[0].Name)};",
                        "Clear" => "List.Clear();",
                        "Contains" => $"return IndexOfItem({Esc(ps[0].Name)}) >= 0;",
                        "IndexOf" => $"return IndexOfItem({Esc(ps[0].Name)});",
                        "Exchange" => $"ExchangeItems({Esc(ps[0].Name)}, {Esc(ps[1].Name)});",
                        "GetEnumerator" => mi.ReturnType.IsGenericType ? $"return global::System.Linq.Enumerable.Cast<{TN(it)}>(List).GetEnumerator();" : "return List.GetEnumerator();",
                        "Append" when ps.Length == 0 && itc != null => $"var item = new {itc}(); AddItem(item); return item;",
                        _ => "throw new global::System.NotSupportedException();"
                    };
                    sb.AppendLine($"        {TN(mi.ReturnType)} {TN(i)}.{mi.Name}({Params(mi)}) {{ {body} }}");
                }
            }
        }
        sb.AppendLine("    }");
        continue;
    }
    // element class
    var decls = new List<(Type i, MemberInfo m)>();
    foreach (var i in new[] { t }.Concat(t.GetInterfaces())) foreach (var m in i.GetMembers()) decls.Add((i, m));
    bool hasText = t.GetInterfaces().Any(i => i.Name == "IED" || i.Name == "IST") || t.Name == "IED" || t.Name == "IST";
    var prim = new Dictionary<string, PropertyInfo>();
    var order = new List<string>();
    foreach (var (i, m) in decls) if (m is PropertyInfo p && p.GetIndexParameters().Length == 0 && !skip.Contains(p.Name) && !prim.ContainsKey(p.Name)) { prim[p.Name] = p; order.Add(p.Name); }
    sb.AppendLine($"    public partial class {cls} : global::HL7SDK.HL73Object, {TN(t)}");
    sb.AppendLine("    {");
    sb.AppendLine($"        internal override global::System.Type Primary {{ get {{ return typeof({TN(t)}); }} }}");
    sb.AppendLine($"        internal override string Tag {{ get {{ return \"{Tag(cls)}\"; }} }}");
    var meta = new List<string>();
    foreach (var name in order)
    {
        var p = prim[name];
        var pt = p.PropertyType;
        bool setter = decls.Any(d => d.m is PropertyInfo q && q.Name == name && q.PropertyType == pt && q.CanWrite);
        string pname = name == cls ? null : name;
        string getter;
        if (pt.IsInterface && set.Contains(pt)) getter = $"return GetOrCreate<{TN(pt)}>(\"{name}\", () => new {ClassName(pt)}());";
        else getter = $"return GetValue<{TN(pt)}>(\"{name}\");";
        if (pname != null)
            sb.AppendLine($"        public {TN(pt)} {name} {{ get {{ {getter} }}{(setter ? $" set {{ SetValue(\"{name}\", value); }}" : "")} }}");
        else
            sb.AppendLine($"        {TN(pt)} {TN(p.DeclaringType)}.{name} {{ get {{ {getter} }}{(setter ? $" set {{ SetValue(\"{name}\", value); }}" : "")} }}");
        // other declarations with another type
        foreach (var (i, m) in decls)
            if (m is PropertyInfo q && q.Name == name && q.PropertyType != pt && q.GetIndexParameters().Length == 0)
            {
                string g = q.PropertyType.IsAssignableFrom(pt) ? $"return {(pname == null ? $"(({TN(p.DeclaringType)})this)." : "")}{name};" : "throw new global::System.NotSupportedException();";
                string s = pt.IsAssignableFrom(q.PropertyType) ? $"SetValue(\"{name}\", value);" : "throw new global::System.NotSupportedException();";
                sb.AppendLine($"        {TN(q.PropertyType)} {TN(i)}.{name} {{ {(q.CanRead ? $"get {{ {g} }} " : "")}{(q.CanWrite ? $"set {{ {s} }} " : "")}}}");
            }
        if (name.EndsWith("Specified") || name == "Items" && false) { }
        string kind;
        if (name.EndsWith("Specified")) kind = "Skip";
        else if (name == "Items") kind = "Items";
        else if (pt.IsInterface) kind = "Elem";
        else if (name == "Text" && pt == typeof(string) && hasText) kind = "Text";
        else kind = "Attr";
        meta.Add($"new global::HL7SDK.PropMeta(\"{name}\", \"{XmlName(name)}\", global::HL7SDK.PropKind.{kind}, typeof({(pt.IsByRef ? TN(pt) : TN(pt))}))");
    }
    // methods
    var seen = new HashSet<string>();
    foreach (var (i, m) in decls)
    {
        if (m is not MethodInfo mi || mi.IsSpecialName || skipM.Contains(mi.Name)) continue;
        var sig = mi.Name + "(" + string.Join(",", mi.GetParameters().Select(x => TN(x.ParameterType))) + ")";
        bool first = seen.Add(sig);
        bool hw = handwritten.Contains(cls + "." + mi.Name + "/" + mi.GetParameters().Length);
        string body = (mi.Name == "Init" && mi.GetParameters().Length == 1 && mi.GetParameters()[0].ParameterType == typeof(string) && prim.ContainsKey("Text"))
            ? $"Text = {Esc(mi.GetParameters()[0].Name)}; return this;" : "throw new global::System.NotSupportedException();";
        if (first && !hw) sb.AppendLine($"        public {TN(mi.ReturnType)} {mi.Name}({Params(mi)}) {{ {body} }}");
        else if (!first)
        {
            // same signature declared again: only needs its own body when the return type differs
            var firstDecl = decls.First(d => d.m is MethodInfo f && !f.IsSpecialName && f.Name + "(" + string.Join(",", f.GetParameters().Select(x => TN(x.ParameterType))) + ")" == sig).m as MethodInfo;
            if (firstDecl.ReturnType != mi.ReturnType)
            {
                var fwd = mi.ReturnType.IsAssignableFrom(firstDecl.ReturnType) ? $"return {mi.Name}({Args(mi)});" : "throw new global::System.NotSupportedException();";
                sb.AppendLine($"        {TN(mi.ReturnType)} {TN(i)}.{mi.Name}({Params(mi)}) {{ {fwd} }}");
            }
        }
    }
    sb.AppendLine($"        private static readonly global::HL7SDK.PropMeta[] _meta = new global::HL7SDK.PropMeta[] {{");
    foreach (var x in meta) sb.AppendLine("            " + x + ",");
    sb.AppendLine("        };");
    sb.AppendLine("        internal override global::HL7SDK.PropMeta[] Meta { get { return _meta; } }");
    sb.AppendLine("    }");
}
sb.AppendLine("}");
File.WriteAllText(outPath, sb.ToString());
