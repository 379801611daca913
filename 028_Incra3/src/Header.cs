/*
 * Describes the request that produced a response: the service identity, the echoed query
 * parameters, billing, timing, the caller's address and a signature. It sits under the envelope's
 * header key, and Program reads none of it.
 */
using Newtonsoft.Json;
using System;

namespace Incra3
{
    public class Header
    {
        [JsonProperty("api_version")]
        public string ApiVersion { get; set; }

        [JsonProperty("api_version_full")]
        public string ApiVersionFull { get; set; }

        [JsonProperty("product")]
        public string Product { get; set; }

        [JsonProperty("service")]
        public string Service { get; set; }

        [JsonProperty("parameters")]
        public Parameters Parameters { get; set; }

        [JsonProperty("client_name")]
        public string ClientName { get; set; }

        [JsonProperty("token_name")]
        public string TokenName { get; set; }

        [JsonProperty("billable")]
        public bool Billable { get; set; }

        /// <summary>
        /// Price is kept as a string, so deserialization never interprets it as a number.
        /// </summary>
        [JsonProperty("price")]
        public string Price { get; set; }

        /// <summary>
        /// Newtonsoft's default date handling parses this value, and a value it can't read as a
        /// date makes the whole response fail to deserialize.
        /// </summary>
        [JsonProperty("requested_at")]
        public DateTime RequestedAt { get; set; }

        [JsonProperty("elapsed_time_in_milliseconds")]
        public int ElapsedTimeInMilliseconds { get; set; }

        [JsonProperty("remote_ip")]
        public string RemoteIp { get; set; }

        [JsonProperty("signature")]
        public string Signature { get; set; }
    }
}
