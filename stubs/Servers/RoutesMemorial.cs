// Stand-in for the memorial data service that 022's FORMBD calls (setting URLBD points at /memorial/api/): the
// maker's own backend. Per tenant (cpj) it keeps imóveis, proprietários and responsáveis técnicos in memory:
//   GET    {kind}/{cpj}  the tenant's records (JSON array)
//   PUT    {kind}/{id}   saves the JSON body (id 0: a new record, next id) and answers the saved record;
//                        a second record of the tenant with the same name is refused with {} (no Id)
//   DELETE {kind}/{id}   removes the record
using System.Collections.Generic;
using System.IO;
using System.Linq;
using System.Net;
using System.Runtime.Serialization.Json;
using System.Text;
using System.Xml;
using System.Xml.Linq;

namespace Servers
{
    public static partial class Server
    {
        private static readonly Dictionary<string, string> MemorialName = new Dictionary<string, string>
            { { "imoveis", "imovel" }, { "proprietarios", "proprieta" }, { "resptecs", "respetec" } };
        private static readonly Dictionary<string, List<XElement>> MemorialData = new Dictionary<string, List<XElement>>();
        private static int memorialNextId;

        private static bool RouteMemorial(HttpListenerContext c)
        {
            var parts = c.Request.Url.AbsolutePath.Split('/');
            if (parts.Length != 5 || parts[1] != "memorial" || parts[2] != "api" || !MemorialName.ContainsKey(parts[3])) return false;
            string kind = parts[3], key = parts[4], name = MemorialName[kind];
            List<XElement> records;
            if (!MemorialData.TryGetValue(kind, out records)) MemorialData[kind] = records = new List<XElement>();
            var method = c.Request.HttpMethod.ToUpperInvariant();
            if (method == "GET")
                return Reply(c, 200, "application/json", Json(new XElement("root", new XAttribute("type", "array"),
                    records.Where(r => (string)r.Element("cpj") == key).Select(r => new XElement("item", r.Attributes(), r.Elements())))));
            int id;
            if (!int.TryParse(key, out id)) return Reply(c, 400, "text/plain", "bad id");
            var found = records.FirstOrDefault(r => (int)r.Element("Id") == id);
            if (method == "DELETE")
            {
                if (found == null) return Reply(c, 404, "text/plain", "not found");
                records.Remove(found);
                return Reply(c, 200, "application/json", "{}");
            }
            if (method != "PUT") return Reply(c, 405, "text/plain", "method not allowed");
            XElement record;
            using (var reader = JsonReaderWriterFactory.CreateJsonReader(Encoding.UTF8.GetBytes(Body(c)), XmlDictionaryReaderQuotas.Max))
                record = XElement.Load(reader);
            record.Elements().Where(e => (string)e.Attribute("type") == "null").Remove();
            if (id != 0 && found == null) return Reply(c, 404, "text/plain", "not found");
            if (records.Any(r => r != found && (string)r.Element("cpj") == (string)record.Element("cpj") && (string)r.Element(name) == (string)record.Element(name)))
                return Reply(c, 200, "application/json", "{}");
            record.SetElementValue("Id", id != 0 ? id : ++memorialNextId);
            record.Element("Id").SetAttributeValue("type", "number");
            if (found != null) records[records.IndexOf(found)] = record; else records.Add(record);
            return Reply(c, 200, "application/json", Json(record));
        }

        private static string Json(XElement element)
        {
            using (var stream = new MemoryStream())
            {
                using (var writer = JsonReaderWriterFactory.CreateJsonWriter(stream, Encoding.UTF8)) element.WriteTo(writer);
                return Encoding.UTF8.GetString(stream.ToArray());
            }
        }
    }
}
