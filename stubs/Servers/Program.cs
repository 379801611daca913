// Stand-in for the outside servers the parts call (licence servers, data API, paid services, test echo).
// One small HTTP program on 127.0.0.1. Each route group lives in its own file as a static method
// "Route..." of the partial class Server that answers true when it handled the request.
// Paid services answer unpaid unless a test's own call, POST /_test/paid/{service}, sets them to paid.
using System;
using System.Collections.Generic;
using System.IO;
using System.Linq;
using System.Net;
using System.Reflection;
using System.Text;

namespace Servers
{
    public static partial class Server
    {
        public static readonly HashSet<string> Paid = new HashSet<string>(StringComparer.OrdinalIgnoreCase);
        public static string Prefix = "http://127.0.0.1:8642/";

        public static void Main(string[] args)
        {
            if (args.Length > 0) Prefix = args[0];
            var listener = new HttpListener();
            listener.Prefixes.Add(Prefix);
            listener.Start();
            Console.WriteLine("listening on " + Prefix);
            var routes = typeof(Server).GetMethods(BindingFlags.Static | BindingFlags.NonPublic | BindingFlags.Public)
                .Where(m => m.Name.StartsWith("Route")).OrderBy(m => m.Name).ToList();
            while (true)
            {
                var context = listener.GetContext();
                try
                {
                    if (!routes.Any(r => (bool)r.Invoke(null, new object[] { context })))
                        Reply(context, 404, "text/plain", "not found");
                }
                catch (Exception e)
                {
                    try { Reply(context, 500, "text/plain", e.ToString()); }
                    catch (Exception) { context.Response.Abort(); }
                }
            }
        }

        public static string Body(HttpListenerContext context)
        {
            using (var reader = new StreamReader(context.Request.InputStream, Encoding.UTF8)) return reader.ReadToEnd();
        }

        public static bool Reply(HttpListenerContext context, int status, string type, string body)
        {
            var bytes = Encoding.UTF8.GetBytes(body);
            context.Response.StatusCode = status;
            context.Response.ContentType = type + "; charset=utf-8";
            context.Response.ContentLength64 = bytes.Length;
            context.Response.OutputStream.Write(bytes, 0, bytes.Length);
            context.Response.Close();
            return true;
        }

        // POST /_test/paid/{service}: a test sets a paid service to answer as paid (DELETE sets it back).
        private static bool RouteTest(HttpListenerContext context)
        {
            var path = context.Request.Url.AbsolutePath;
            if (!path.StartsWith("/_test/paid/")) return false;
            var service = path.Substring("/_test/paid/".Length);
            if (context.Request.HttpMethod == "DELETE") Paid.Remove(service); else Paid.Add(service);
            return Reply(context, 200, "text/plain", "ok");
        }
    }
}
