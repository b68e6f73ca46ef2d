// Stand-in for the whois web service that whois_cli calls: a SOAP 1.1 endpoint for
// GetWhois(sDomain, sAgentID) in the namespace http://ws.alvoto.net/whois. It looks the domain up
// as a whois client does, against the whois stand-in on port 43: IANA names the TLD's server, which
// is then asked for the domain.
using System.IO;
using System.Net;
using System.Net.Sockets;
using System.Security;
using System.Text;
using System.Text.RegularExpressions;
using System.Xml;

namespace StandIns
{
    /// <summary>
    /// Reads sDomain from the posted SOAP envelope: a missing or blank one gives a soap:Client
    /// fault with status 500. Otherwise the TLD server's reply, or IANA's own reply when IANA names
    /// no server, is XML-escaped into GetWhoisResult.
    /// </summary>
    static class WhoisWebService
    {
        const string Soap = "http://schemas.xmlsoap.org/soap/envelope/";
        const string Namespace = "http://ws.alvoto.net/whois";

        public static string Answer(HttpListenerRequest request, out int status)
        {
            XmlDocument document = new XmlDocument();
            document.Load(request.InputStream);
            XmlNamespaceManager names = new XmlNamespaceManager(document.NameTable);
            names.AddNamespace("soap", Soap);
            names.AddNamespace("w", Namespace);
            XmlNode domain = document.SelectSingleNode("/soap:Envelope/soap:Body/w:GetWhois/w:sDomain", names);

            status = 200;
            string body;
            if (domain == null || domain.InnerText.Trim().Length == 0)
            {
                status = 500;
                body = "<soap:Fault><faultcode>soap:Client</faultcode><faultstring>sDomain is required.</faultstring></soap:Fault>";
            }
            else
            {
                body = "<GetWhoisResponse xmlns=\"" + Namespace + "\"><GetWhoisResult>" +
                       SecurityElement.Escape(Lookup(domain.InnerText.Trim())) + "</GetWhoisResult></GetWhoisResponse>";
            }
            return "<?xml version=\"1.0\" encoding=\"utf-8\"?><soap:Envelope xmlns:soap=\"" + Soap + "\"><soap:Body>" +
                   body + "</soap:Body></soap:Envelope>";
        }

        static string Lookup(string domain)
        {
            string iana = Query(domain.Substring(domain.LastIndexOf('.') + 1), "whois.iana.org");
            Match server = Regex.Match(iana, @"^whois:\s*(\S+)", RegexOptions.Multiline);
            return server.Success ? Query(domain, server.Groups[1].Value) : iana;
        }

        static string Query(string query, string server)
        {
            using (TcpClient client = new TcpClient(server, 43))
            {
                NetworkStream stream = client.GetStream();
                byte[] request = Encoding.ASCII.GetBytes(query + "\r\n");
                stream.Write(request, 0, request.Length);
                return new StreamReader(stream, Encoding.ASCII).ReadToEnd();
            }
        }
    }
}
