// Stand-in for the courier's (Kerry's) shipment service (a server not to be had): keeps each shipment
// request it is posted as JSON under its waybill number (BLN) and answers with the shipment it keeps.
using System.Collections.Generic;
using System.Collections.Specialized;
using System.Net;
using System.Text;
using Newtonsoft.Json.Linq;

namespace LoopbackHosts
{
    public class CourierShipments : LoopbackServer
    {
        public Dictionary<string, JObject> Shipments { get; } = new Dictionary<string, JObject>();

        protected override (int, string, byte[]) Handle(HttpListenerRequest request, NameValueCollection form, byte[] body)
        {
            var shipment = JObject.Parse(Encoding.UTF8.GetString(body));
            lock (Shipments) Shipments[(string)shipment["BLN"]] = shipment;
            return Text(200, "application/json", shipment.ToString());
        }
    }
}
