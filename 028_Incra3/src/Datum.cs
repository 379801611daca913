/*
 * Holds one result record from the response's data list. Every value, the computed area included,
 * is kept as the string the JSON gives, so deserializing it does no numeric parsing.
 */
using Newtonsoft.Json;

namespace Incra3
{
    public class Datum
    {
        [JsonProperty("area_calculada")]
        public string AreaCalculada { get; set; }

        [JsonProperty("codigo_imovel")]
        public string CodigoImovel { get; set; }

        /// <summary>
        /// Program passes this value to WebClient.DownloadFile as the address to fetch, and it
        /// reads only the first record's value.
        /// </summary>
        [JsonProperty("csv_coordenadas")]
        public string CsvCoordenadas { get; set; }

        [JsonProperty("municipio")]
        public string Municipio { get; set; }

        [JsonProperty("nome_imovel")]
        public string NomeImovel { get; set; }

        [JsonProperty("nome_interessado")]
        public string NomeInteressado { get; set; }

        [JsonProperty("numero_processo")]
        public string NumeroProcesso { get; set; }

        [JsonProperty("regional_uf")]
        public string RegionalUf { get; set; }

        [JsonProperty("site_receipt")]
        public string SiteReceipt { get; set; }
    }
}
