/*
 * Takes a certificate number as the first command-line argument and queries the coordinates
 * endpoint with it and a configured token. It downloads the first record's CSV only when the HTTP
 * status is a success and the body's own code is 200. The file is saved beside the executable as
 * the number followed by .csv.
 */
using Newtonsoft.Json;
using System;
using System.Configuration;
using System.Linq;
using System.Net;
using System.Net.Http;
using System.Threading.Tasks;

namespace Incra3
{
    class Program
    {
        /// <summary>
        /// These are read once from appSettings when the type initializes, and the fallback applies
        /// only when a key is absent.
        /// </summary>
        private static readonly string _apiToken = ConfigurationManager.AppSettings["apiToken"] ?? "YOUR_API_TOKEN";
        private static readonly string _apiUrl = ConfigurationManager.AppSettings["apiUrl"] ?? "https://api.infosimples.com/api/v2/consultas/";

        static async Task Main(string[] args)
        {
            var numeroCertificacao = args[0];

            using (var client = new HttpClient())
            {
                // This process-wide setting is made before the first request, so the HTTPS call
                // negotiates TLS 1.2.
                ServicePointManager.SecurityProtocol = SecurityProtocolType.Tls12;

                // The default base URL ends in a slash, so the relative path below is appended to
                // it rather than replacing its last segment.
                client.BaseAddress = new Uri(_apiUrl);

                var response = await client.GetAsync("incra/coordenadas?token=" + _apiToken + "&timeout=600&numero_certificacao=" + numeroCertificacao);

                if (response.IsSuccessStatusCode)
                {
                    var jsonResponse = await response.Content.ReadAsStringAsync();

                    var result = JsonConvert.DeserializeObject<ApiResponse>(jsonResponse);

                    // A 2xx HTTP status is not enough, because the body's code must also be 200.
                    // Otherwise the program ends without output.
                    if (result.Code == 200)
                    {
                        using (var webClient = new WebClient())
                        {
                            // For number 123 the target is the base directory followed by 123.csv,
                            // with no separator added between them.
                            webClient.DownloadFile(result.Data.FirstOrDefault().CsvCoordenadas, AppDomain.CurrentDomain.BaseDirectory + numeroCertificacao + ".csv");
                        }
                    }
                }
            }
        }
    }
}
