// Stand-in for the maker's licence servers that 019, 004 and 014 call (settings URLLICENCAS, URLLICENSING,
// URLREGISTRO, URLCHAVES point at /licencas/, /licensing/, /registro/, /chaves/). It always refuses:
// nothing is registered, so a record is {}, a list [], a count or a delete 0, /apivalnero anything but
// "ok", and any other PUT (an install or registration) is refused with 403.
using System.Linq;
using System.Net;

namespace Servers
{
    public static partial class Server
    {
        private static bool RouteLicencas(HttpListenerContext c)
        {
            var path = c.Request.Url.AbsolutePath;
            if (!new[] { "/licencas/", "/licensing/", "/registro/", "/chaves/" }.Any(p => path.StartsWith(p))) return false;
            var api = path.Split('/')[2];
            if (c.Request.HttpMethod == "PUT")
                return api == "apidelins" ? Reply(c, 200, "text/plain", "0") : Reply(c, 403, "text/plain", "refused");
            if (api == "apivalnero") return Reply(c, 200, "application/json", "\"no\"");
            if (api == "apitotins") return Reply(c, 200, "text/plain", "0");
            if (api == "apilisins" || api == "apilisregistro") return Reply(c, 200, "application/json", "[]");
            return Reply(c, 200, "application/json", "{}");
        }
    }
}
