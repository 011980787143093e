// Stand-in for the fastJSON library (not served here): the members MidiFun calls, with the work
// handed on to Newtonsoft.Json.
using System.Collections.Generic;
using System.Linq;
using Newtonsoft.Json;
using Newtonsoft.Json.Linq;

namespace fastJSON
{
    public class JSONParameters
    {
        public bool EnableAnonymousTypes;
    }

    public static class JSON
    {
        /// <summary>An object gives a Dictionary of string to object, an array a List of object.</summary>
        public static object Parse(string json) => ToObject(JToken.Parse(json));

        public static string ToJSON(object obj, JSONParameters param) => JsonConvert.SerializeObject(obj);

        static object ToObject(JToken token) => token switch
        {
            JObject o => o.Properties().ToDictionary(p => p.Name, p => ToObject(p.Value)),
            JArray a => a.Select(ToObject).ToList(),
            JValue v => v.Value,
            _ => null
        };
    }
}
