// Stand-in for the machining library's shared in-memory store of open designs (the library keeps
// one store for all its objects). Compiled into 002 on non-Windows builds only.
//
// A design is a set of entities with ids. An entity has a type (the ISO 14649 entity name where
// one fits: PROJECT, WORKPLAN, MACHINING_WORKINGSTEP, ...), an ordered list of child entity ids
// and named string values. Files are the ISO 10303-21 exchange structure, one entity a line in
// this stand-in's own attribute layout:
//     #id=TYPE((#child,...),('name','value'),('name','value'),...);
// SaveAsModules writes the same content as plain XML:
//     <design><entity id="" type=""><child id=""/><value name="">text</value></entity></design>
using System;
using System.Collections.Generic;
using System.Globalization;
using System.IO;
using System.Linq;
using System.Text;
using System.Xml.Linq;

namespace STEPNCLib.StandIn
{
    public sealed class Entity
    {
        public int Id;
        public string Type;
        public readonly List<int> Children = new List<int>();
        public readonly SortedDictionary<string, string> Values = new SortedDictionary<string, string>(StringComparer.Ordinal);

        public string Get(string name)
        {
            string v;
            return Values.TryGetValue(name, out v) ? v : "";
        }

        public double GetDouble(string name)
        {
            double d;
            return double.TryParse(Get(name), NumberStyles.Float, CultureInfo.InvariantCulture, out d) ? d : 0;
        }

        public int GetInt(string name)
        {
            int n;
            return int.TryParse(Get(name), NumberStyles.Integer, CultureInfo.InvariantCulture, out n) ? n : 0;
        }

        public bool Has(string name) { return Values.ContainsKey(name); }

        /// <summary>A value that holds numbers separated by spaces, padded with zeros to count.</summary>
        public double[] GetNumbers(string name, int count) { return ParseNumbers(Get(name), count); }

        public void SetNumbers(string name, params double[] v) { Set(name, FormatNumbers(v)); }

        public static double[] ParseNumbers(string s, int count)
        {
            return (s ?? "").Split(new[] { ' ' }, StringSplitOptions.RemoveEmptyEntries)
                .Select(t => double.Parse(t, NumberStyles.Float, CultureInfo.InvariantCulture)).Concat(Enumerable.Repeat(0.0, count)).Take(count).ToArray();
        }

        public static string FormatNumbers(IEnumerable<double> v) { return string.Join(" ", v.Select(d => d.ToString("R", CultureInfo.InvariantCulture))); }

        public void Set(string name, object value)
        {
            if (value == null) { Values.Remove(name); return; }
            Values[name] = Convert.ToString(value, CultureInfo.InvariantCulture);
        }
    }

    public sealed class Design
    {
        public string FileName = "";
        public bool Modified;
        public int Project;
        private int nextId = 1;
        public readonly SortedDictionary<int, Entity> Entities = new SortedDictionary<int, Entity>();

        public Entity Add(string type)
        {
            var e = new Entity { Id = nextId++, Type = type };
            Entities[e.Id] = e;
            Modified = true;
            return e;
        }

        public Entity Get(int id)
        {
            Entity e;
            return Entities.TryGetValue(id, out e) ? e : null;
        }

        public bool Is(int id, params string[] types)
        {
            var e = Get(id);
            return e != null && types.Contains(e.Type);
        }

        public IEnumerable<Entity> OfType(params string[] types)
        {
            return Entities.Values.Where(e => types.Contains(e.Type));
        }

        /// <summary>The entity whose child list holds id, or null.</summary>
        public Entity ParentOf(int id)
        {
            return Entities.Values.FirstOrDefault(e => e.Children.Contains(id));
        }

        /// <summary>Removes the entity and every child below it, and all references to them.</summary>
        public void Remove(int id)
        {
            var e = Get(id);
            if (e == null) return;
            foreach (var c in e.Children.ToArray()) Remove(c);
            Entities.Remove(id);
            foreach (var o in Entities.Values) o.Children.Remove(id);
            Modified = true;
        }

        public void SaveP21(string path)
        {
            var sb = new StringBuilder();
            sb.Append("ISO-10303-21;\nHEADER;\nFILE_DESCRIPTION((''),'2;1');\n");
            sb.Append("FILE_NAME(" + Quote(Path.GetFileName(path)) + ",'',(''),(''),'','','');\n");
            sb.Append("FILE_SCHEMA(('STEPNC_STAND_IN'));\nENDSEC;\nDATA;\n");
            foreach (var e in Entities.Values)
            {
                sb.Append('#').Append(e.Id).Append('=').Append(e.Type).Append("((");
                sb.Append(string.Join(",", e.Children.Select(c => "#" + c))).Append(')');
                foreach (var kv in e.Values) sb.Append(",(").Append(Quote(kv.Key)).Append(',').Append(Quote(kv.Value)).Append(')');
                sb.Append(");\n");
            }
            sb.Append("ENDSEC;\nEND-ISO-10303-21;\n");
            File.WriteAllText(path, sb.ToString());
            FileName = path;
            Modified = false;
        }

        public void SaveXml(string path)
        {
            new XDocument(new XElement("design", new XAttribute("project", Project),
                Entities.Values.Select(e => new XElement("entity", new XAttribute("id", e.Id), new XAttribute("type", e.Type),
                    e.Children.Select(c => new XElement("child", new XAttribute("id", c))),
                    e.Values.Select(kv => new XElement("value", new XAttribute("name", kv.Key), kv.Value)))))).Save(path);
            FileName = path;
            Modified = false;
        }

        /// <summary>Reads a file this stand-in wrote, in either form.</summary>
        public static Design Load(string path)
        {
            var text = File.ReadAllText(path);
            var d = new Design { FileName = path };
            if (text.TrimStart().StartsWith("<"))
            {
                var root = XDocument.Parse(text).Root;
                foreach (var x in root.Elements("entity"))
                {
                    var e = new Entity { Id = (int)x.Attribute("id"), Type = (string)x.Attribute("type") };
                    e.Children.AddRange(x.Elements("child").Select(c => (int)c.Attribute("id")));
                    foreach (var v in x.Elements("value")) e.Values[(string)v.Attribute("name")] = v.Value;
                    d.Entities[e.Id] = e;
                }
            }
            else
            {
                int data = text.IndexOf("DATA;", StringComparison.Ordinal);
                if (!text.StartsWith("ISO-10303-21;") || data < 0) throw new InvalidDataException(path + ": not an exchange structure");
                foreach (var e in P21.ReadInstances(text.Substring(data + 5)).Select(ToEntity)) d.Entities[e.Id] = e;
            }
            d.nextId = d.Entities.Count == 0 ? 1 : d.Entities.Keys.Max() + 1;
            var project = d.OfType("PROJECT").FirstOrDefault();
            d.Project = project == null ? 0 : project.Id;
            return d;
        }

        private static Entity ToEntity(P21.Instance i)
        {
            var e = new Entity { Id = i.Id, Type = i.Type };
            var args = i.Args;
            if (args.Count > 0 && args[0] is List<object>)
                e.Children.AddRange(((List<object>)args[0]).OfType<P21.Ref>().Select(r => r.Id));
            foreach (var pair in args.Skip(1).OfType<List<object>>())
                if (pair.Count == 2) e.Values[pair[0].ToString()] = pair[1].ToString();
            return e;
        }

        public static string Quote(string s) { return "'" + (s ?? "").Replace("'", "''") + "'"; }
    }

    /// <summary>A small reader of the instances of an exchange structure's DATA section.</summary>
    public static class P21
    {
        public sealed class Ref { public int Id; public override string ToString() { return "#" + Id; } }

        public sealed class Instance { public int Id; public string Type; public List<object> Args; }

        public static IEnumerable<Instance> ReadInstances(string data)
        {
            int p = 0;
            while (true)
            {
                p = data.IndexOf('#', p);
                if (p < 0) yield break;
                int eq = data.IndexOf('=', p);
                int open = data.IndexOf('(', eq);
                if (eq < 0 || open < 0) yield break;
                int id;
                if (!int.TryParse(data.Substring(p + 1, eq - p - 1).Trim(), out id)) { p = eq; continue; }
                var type = data.Substring(eq + 1, open - eq - 1).Trim();
                int q = open;
                var args = ReadList(data, ref q);
                p = q;
                if (type.Length == 0) continue;
                yield return new Instance { Id = id, Type = type, Args = args };
            }
        }

        /// <summary>Reads the list that starts at data[p] = '(' and leaves p after its ')'.</summary>
        public static List<object> ReadList(string data, ref int p)
        {
            var list = new List<object>();
            p++;
            while (p < data.Length)
            {
                char c = data[p];
                if (c == ')') { p++; return list; }
                if (c == ',' || char.IsWhiteSpace(c)) { p++; continue; }
                if (c == '(') { list.Add(ReadList(data, ref p)); continue; }
                if (c == '\'')
                {
                    var sb = new StringBuilder();
                    p++;
                    while (p < data.Length)
                    {
                        if (data[p] == '\'')
                        {
                            if (p + 1 < data.Length && data[p + 1] == '\'') { sb.Append('\''); p += 2; continue; }
                            p++;
                            break;
                        }
                        sb.Append(data[p++]);
                    }
                    list.Add(sb.ToString());
                    continue;
                }
                int start = p;
                while (p < data.Length && data[p] != ',' && data[p] != ')') p++;
                var tok = data.Substring(start, p - start).Trim();
                if (tok.StartsWith("#")) list.Add(new Ref { Id = int.Parse(tok.Substring(1)) });
                else if (tok.Contains("(")) { p = start + tok.IndexOf('('); list.Add(ReadList(data, ref p)); }
                else list.Add(tok);
            }
            return list;
        }
    }

    /// <summary>The open designs, shared by every stand-in object, and the cursor among them.</summary>
    public static class Store
    {
        public static readonly List<Design> Designs = new List<Design>();
        public static int Current = -1;

        public static Design Design { get { return Current >= 0 && Current < Designs.Count ? Designs[Current] : null; } }

        /// <summary>The current design's entity, or null.</summary>
        public static Entity Get(int id) { return Design == null ? null : Design.Get(id); }

        public static void Touch() { if (Design != null) Design.Modified = true; }

        /// <summary>Makes the design current, in place of an open one of the same file name.</summary>
        public static Design Add(Design d)
        {
            int i = Designs.FindIndex(o => string.Equals(o.FileName, d.FileName, StringComparison.Ordinal));
            if (i >= 0) Designs[i] = d; else { Designs.Add(d); i = Designs.Count - 1; }
            Current = i;
            return d;
        }

        /// <summary>An open design of that name becomes current; otherwise the file is read.</summary>
        public static Design Open(string fileName)
        {
            int i = Designs.FindIndex(o => string.Equals(o.FileName, fileName, StringComparison.Ordinal));
            if (i >= 0) { Current = i; return Designs[i]; }
            return Add(Design.Load(fileName));
        }
    }
}
