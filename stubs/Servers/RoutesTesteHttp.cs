// Stand-in for the connection-test server of 017 (setting URLTESTE points at /testehttp/): it answers each
// request with what it received: method, path and the user of any Basic credentials.
using System;
using System.Net;
using System.Text;

namespace Servers
{
    public static partial class Server
    {
        private static bool RouteTesteHttp(HttpListenerContext c)
        {
            if (!c.Request.Url.AbsolutePath.StartsWith("/testehttp/")) return false;
            var text = c.Request.HttpMethod + " " + c.Request.Url.AbsolutePath;
            var auth = c.Request.Headers["Authorization"];
            if (auth != null && auth.StartsWith("Basic "))
                text += " user " + Encoding.UTF8.GetString(Convert.FromBase64String(auth.Substring(6))).Split(':')[0];
            return Reply(c, 200, "text/plain", text);
        }
    }
}
