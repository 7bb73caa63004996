// LiquidLevelService: a stand-in for the customer's liquid-level web service, for this project's runs
// and tests; not part of the product. It listens on http://127.0.0.1:PORT/ (any path) for the SOAP 1.1
// requests that the plug-in DalnoLix.Extends.TallaRex's client (SyvotorLiquidLevelService.centerservicebeanDelegate,
// namespace http://yourcompany.com/, SOAPAction "") sends: insertOilBaseReal (real-time tank data),
// insertOilBaseRealStockDaily (daily balance) and insertRealData. Each carries one JSON text as arg0.
// The JSON is checked (it parses; for the first two, "data" is a list of records with the fields of
// the plug-in's DataModel classes); what passes is appended to DATA-FOLDER/received.jsonl, one line a
// request. The reply's return is JSON {"success":true|false,"message":"..."}.
//   dotnet out-stubs/LiquidLevelService/LiquidLevelService.dll 8090 /tmp/liquid-level
using System;
using System.Collections.Generic;
using System.Globalization;
using System.IO;
using System.Net;
using System.Text;
using System.Text.Json;
using System.Text.Json.Nodes;
using System.Xml;
using System.Xml.Linq;

namespace LiquidLevelService
{
    static class Program
    {
        const string ServiceNs = "http://yourcompany.com/";
        const string SoapNs = "http://schemas.xmlsoap.org/soap/envelope/";
        static readonly object _fileLock = new object();
        static string _file;

        // The fields of Data_insertOilBaseRealStock (DalnoLix.Extends.TallaRex DataModel.vb); the daily record adds DAILY.
        static readonly string[] TextFields = { "BASE_CODE", "TANKNO", "OILCODE", "OILNAME", "OILTIME" };
        static readonly string[] NumberFields = { "OILHEIGHT", "WATERHEIGHT", "TOTOALVOLUMN", "WATERVOLUMN", "OILVOLUMN", "MEASTEMP", "DENSITY", "STANDARDDENSITY", "VOLUMN", "WEIGHT" };

        static int Main(string[] args)
        {
            if (args.Length != 2 || !int.TryParse(args[0], out int port) || port <= 0 || port > 65535)
            {
                Console.Error.WriteLine("usage: LiquidLevelService PORT DATA-FOLDER");
                return 2;
            }
            Directory.CreateDirectory(args[1]);
            _file = Path.Combine(args[1], "received.jsonl");
            var listener = new HttpListener();
            listener.Prefixes.Add($"http://127.0.0.1:{port}/");
            listener.Start();
            Console.Error.WriteLine($"LiquidLevelService: http://127.0.0.1:{port}/, storing to {_file}");
            while (true)
            {
                HttpListenerContext context = listener.GetContext();
                System.Threading.ThreadPool.QueueUserWorkItem(_ => serve(context));
            }
        }

        static void serve(HttpListenerContext pContext)
        {
            try
            {
                if (pContext.Request.HttpMethod != "POST")
                {
                    answer(pContext, 405, fault("Client", "only SOAP POST requests are served"));
                    return;
                }
                string body;
                using (var reader = new StreamReader(pContext.Request.InputStream, Encoding.UTF8)) body = reader.ReadToEnd();
                XElement operation;
                try
                {
                    XElement soapBody = XDocument.Parse(body).Root?.Element(XName.Get("Body", SoapNs));
                    operation = soapBody == null ? null : firstElement(soapBody);
                }
                catch (XmlException ex)
                {
                    answer(pContext, 500, fault("Client", "not an XML document: " + ex.Message));
                    return;
                }
                if (operation == null || operation.Name.NamespaceName != ServiceNs)
                {
                    answer(pContext, 500, fault("Client", "no operation of " + ServiceNs + " in a SOAP 1.1 body"));
                    return;
                }
                string name = operation.Name.LocalName;
                if (name != "insertOilBaseReal" && name != "insertOilBaseRealStockDaily" && name != "insertRealData")
                {
                    answer(pContext, 500, fault("Client", "unknown operation " + name));
                    return;
                }
                string arg0 = operation.Element("arg0")?.Value;
                string error = check(name, arg0, out JsonNode json);
                string message;
                if (error == null)
                {
                    store(name, json);
                    int count = json is JsonObject o && o["data"] is JsonArray a ? a.Count : 1;
                    message = $"{count} record(s) received";
                }
                else
                {
                    message = error;
                }
                Console.Error.WriteLine($"{DateTime.Now:HH:mm:ss} {name}: {(error == null ? "stored, " : "refused, ")}{message}");
                var result = new JsonObject { ["success"] = error == null, ["message"] = message };
                var envelope = new XElement(XName.Get("Envelope", SoapNs), new XAttribute(XNamespace.Xmlns + "S", SoapNs),
                    new XElement(XName.Get("Body", SoapNs),
                        new XElement(XName.Get(name + "Response", ServiceNs), new XAttribute(XNamespace.Xmlns + "ns2", ServiceNs),
                            new XElement("return", result.ToJsonString()))));
                answer(pContext, 200, envelope);
            }
            catch (Exception ex)
            {
                Console.Error.WriteLine("LiquidLevelService: " + ex.Message);
                try { answer(pContext, 500, fault("Server", ex.Message)); } catch (Exception) { }
            }
        }

        static XElement firstElement(XElement pParent)
        {
            foreach (XElement e in pParent.Elements()) return e;
            return null;
        }

        /// <summary>Null when the JSON passes, else the reason it is refused.</summary>
        static string check(string pOperation, string pArg0, out JsonNode pJson)
        {
            pJson = null;
            if (string.IsNullOrWhiteSpace(pArg0)) return "arg0 is empty";
            try
            {
                pJson = JsonNode.Parse(pArg0);
            }
            catch (JsonException ex)
            {
                return "arg0 is not JSON: " + ex.Message;
            }
            if (!(pJson is JsonObject root)) return "arg0 is not a JSON object";
            if (pOperation == "insertRealData") return null;
            if (!(root["data"] is JsonArray data)) return "data is missing or not a list";
            if (data.Count == 0) return "data holds no record";
            bool daily = pOperation == "insertOilBaseRealStockDaily";
            for (int i = 0; i < data.Count; i++)
            {
                if (!(data[i] is JsonObject record)) return $"data[{i}] is not an object";
                foreach (string field in TextFields)
                {
                    if (!record.ContainsKey(field)) return $"data[{i}].{field} is missing";
                    if (record[field] != null && record[field].GetValueKind() != JsonValueKind.String) return $"data[{i}].{field} is not text";
                }
                foreach (string field in NumberFields)
                {
                    if (record[field] == null || record[field].GetValueKind() != JsonValueKind.Number) return $"data[{i}].{field} is missing or not a number";
                }
                if (string.IsNullOrEmpty((string)record["BASE_CODE"])) return $"data[{i}].BASE_CODE is empty";
                if (string.IsNullOrEmpty((string)record["TANKNO"])) return $"data[{i}].TANKNO is empty";
                if (!DateTime.TryParseExact((string)record["OILTIME"], "yyyy-MM-dd HH:mm:ss", CultureInfo.InvariantCulture, DateTimeStyles.None, out _))
                    return $"data[{i}].OILTIME is not yyyy-MM-dd HH:mm:ss";
                if (daily)
                {
                    if (!record.ContainsKey("DAILY") || record["DAILY"] == null || record["DAILY"].GetValueKind() != JsonValueKind.String
                        || !DateTime.TryParseExact((string)record["DAILY"], "yyyyMMdd", CultureInfo.InvariantCulture, DateTimeStyles.None, out _))
                        return $"data[{i}].DAILY is missing or not yyyyMMdd";
                }
            }
            return null;
        }

        static void store(string pOperation, JsonNode pJson)
        {
            var line = new JsonObject
            {
                ["received"] = DateTime.Now.ToString("yyyy-MM-dd HH:mm:ss", CultureInfo.InvariantCulture),
                ["operation"] = pOperation,
                ["arg0"] = pJson.DeepClone()
            };
            lock (_fileLock) File.AppendAllText(_file, line.ToJsonString() + "\n", new UTF8Encoding(false));
        }

        static XElement fault(string pCode, string pText)
        {
            return new XElement(XName.Get("Envelope", SoapNs), new XAttribute(XNamespace.Xmlns + "S", SoapNs),
                new XElement(XName.Get("Body", SoapNs),
                    new XElement(XName.Get("Fault", SoapNs),
                        new XElement("faultcode", "S:" + pCode),
                        new XElement("faultstring", pText))));
        }

        static void answer(HttpListenerContext pContext, int pStatus, XElement pEnvelope)
        {
            byte[] bytes = new UTF8Encoding(false).GetBytes("<?xml version=\"1.0\" encoding=\"UTF-8\"?>" + pEnvelope.ToString(SaveOptions.DisableFormatting));
            pContext.Response.StatusCode = pStatus;
            pContext.Response.ContentType = "text/xml; charset=utf-8";
            pContext.Response.ContentLength64 = bytes.Length;
            pContext.Response.OutputStream.Write(bytes, 0, bytes.Length);
            pContext.Response.OutputStream.Close();
        }
    }
}
