/*
 * Echoes back the certificate number that the request sent in its numero_certificacao query
 * parameter.
 */
using Newtonsoft.Json;

namespace Incra3
{
    public class Parameters
    {
        [JsonProperty("numero_certificacao")]
        public string NumeroCertificacao { get; set; }
    }
}
