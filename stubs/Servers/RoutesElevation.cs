// Stand-in for the elevation web service that 007's IMPALTGH calls (a paid service). Unpaid it answers
// REQUEST_DENIED, as the real service does for a key without billing. Only once a test has set
// "elevation" paid does it answer OK with the elevation that a test stored for that location
// (POST /_test/elevation?locations=..., body: the elevation), and DATA_NOT_AVAILABLE for any other.
using System.Collections.Generic;
using System.Net;
using System.Security;

namespace Servers
{
    public static partial class Server
    {
        private static readonly Dictionary<string, string> Elevations = new Dictionary<string, string>();

        private static bool RouteElevation(HttpListenerContext c)
        {
            var path = c.Request.Url.AbsolutePath;
            var at = c.Request.QueryString["locations"] ?? "";
            if (path == "/_test/elevation")
            {
                Elevations[at] = Body(c).Trim();
                return Reply(c, 200, "text/plain", "ok");
            }
            if (path != "/maps/api/elevation/xml") return false;
            string status, rest = "", elevation;
            if (!Paid.Contains("elevation"))
            {
                status = "REQUEST_DENIED";
                rest = "<error_message>You must enable Billing on the project to use this API.</error_message>";
            }
            else if (Elevations.TryGetValue(at, out elevation))
            {
                status = "OK";
                rest = "<result><elevation>" + SecurityElement.Escape(elevation) + "</elevation></result>";
            }
            else status = "DATA_NOT_AVAILABLE";
            return Reply(c, 200, "application/xml", "<?xml version=\"1.0\" encoding=\"UTF-8\"?>\n<ElevationResponse>\n <status>"
                + status + "</status>\n " + rest + "\n</ElevationResponse>\n");
        }
    }
}
