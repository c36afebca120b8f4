// Stand-in for the exchange-rate service dtExchangeRate reads (a server not to be had).
using System.Collections.Generic;
using System.Collections.Specialized;
using System.Linq;
using System.Net;
using Newtonsoft.Json;

namespace LoopbackHosts
{
    /// <summary>Stand-in for the exchange-rate service: each rate it is given, as USD to that currency.</summary>
    public class ExchangeRates : LoopbackServer
    {
        public Dictionary<string, double> UsdRates { get; } = new Dictionary<string, double>();

        protected override (int, string, byte[]) Handle(HttpListenerRequest request, NameValueCollection form, byte[] body) =>
            Text(200, "application/json", JsonConvert.SerializeObject(UsdRates.ToDictionary(r => "USD" + r.Key, r => new { Exrate = r.Value, UTC = System.DateTime.UtcNow.ToString("yyyy-MM-dd HH:mm:ss") })));
    }
}
