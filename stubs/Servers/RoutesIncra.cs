// Stand-in for the INCRA coordinates query API that 028 (CONSULTAINCRA) calls, a paid service. Unpaid it
// answers HTTP 200 with a failure code and no data, as for a token without that service. Only once a test has
// set "incra" paid does it answer code 200 with a record whose csv_coordenadas is a URL here serving the CSV
// a test stored for that certification number (POST /_test/incra/{number}, body: the CSV); code 612 otherwise.
using System;
using System.Collections.Generic;
using System.IO;
using System.Net;

namespace Servers
{
    public static partial class Server
    {
        private static readonly Dictionary<string, string> IncraCsv = new Dictionary<string, string>();

        private static bool RouteIncra(HttpListenerContext c)
        {
            var path = c.Request.Url.AbsolutePath;
            string csv;
            if (path.StartsWith("/_test/incra/"))
            {
                IncraCsv[Uri.UnescapeDataString(path.Substring("/_test/incra/".Length))] = Body(c);
                return Reply(c, 200, "text/plain", "ok");
            }
            if (path.StartsWith("/incra/csv/"))
                return IncraCsv.TryGetValue(Uri.UnescapeDataString(Path.GetFileNameWithoutExtension(path)), out csv)
                    ? Reply(c, 200, "text/csv", csv) : Reply(c, 404, "text/plain", "not found");
            if (path != "/api/v2/consultas/incra/coordenadas") return false;
            var number = c.Request.QueryString["numero_certificacao"] ?? "";
            var safe = Uri.EscapeDataString(number);
            int code = 603;
            string message = "O token informado não tem acesso a este serviço: contrate-o para consultar.", data = "";
            if (Paid.Contains("incra") && IncraCsv.ContainsKey(number))
            {
                code = 200;
                message = "A requisição foi processada com sucesso.";
                data = "{\"numero_processo\":\"" + safe + "\",\"csv_coordenadas\":\"" + Prefix + "incra/csv/" + safe + ".csv\"}";
            }
            else if (Paid.Contains("incra"))
            {
                code = 612;
                message = "A consulta não retornou dados no site ou aplicativo de origem.";
            }
            return Reply(c, 200, "application/json", "{\"code\":" + code + ",\"code_message\":\"" + message
                + "\",\"header\":{\"api_version\":\"v2\",\"service\":\"incra/coordenadas\",\"parameters\":{\"numero_certificacao\":\""
                + safe + "\"},\"billable\":" + (code == 200 ? "true" : "false") + ",\"requested_at\":\"" + DateTime.UtcNow.ToString("o")
                + "\",\"elapsed_time_in_milliseconds\":1},\"data_count\":" + (data == "" ? 0 : 1) + ",\"data\":[" + data + "],\"errors\":[]}");
        }
    }
}
