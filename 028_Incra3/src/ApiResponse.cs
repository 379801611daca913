/*
 * Maps the JSON envelope returned by the coordinates lookup: a status code and message, a header
 * about the request, a record count and list, errors and receipt strings. Newtonsoft matches each
 * property through the snake_case name in its attribute.
 */
using Newtonsoft.Json;
using System.Collections.Generic;

namespace Incra3
{
    public class ApiResponse
    {
        [JsonProperty("code")]
        public int Code { get; set; }

        [JsonProperty("code_message")]
        public string CodeMessage { get; set; }

        [JsonProperty("header")]
        public Header Header { get; set; }

        [JsonProperty("data_count")]
        public int DataCount { get; set; }

        /// <summary>
        /// Program reads only the first record of this list.
        /// </summary>
        [JsonProperty("data")]
        public List<Datum> Data { get; set; }

        [JsonProperty("errors")]
        public List<object> Errors { get; set; }

        [JsonProperty("site_receipts")]
        public List<string> SiteReceipts { get; set; }
    }
}
