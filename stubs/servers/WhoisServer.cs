// Stand-in for the internet's whois servers (IANA, the registries, the registrars and ARIN), on TCP
// port 43 of this machine. It answers from whois.data. Every name resolves to this machine (stubs/
// start.sh), and the address a query comes to tells the server asked: on 127.0.0.3 IANA answers for
// a TLD label, on 127.0.0.2 a registrar gives a domain's contact details, and on 127.0.0.1 a
// registry gives a domain's record (a free name's answer starts with its not-found text, as the
// registries' do), or ARIN an IPv4 address's network. Nothing listens on any other loopback address,
// so a name pointed there (start.sh) is a whois server that is down.
using System;
using System.IO;
using System.Linq;
using System.Net;
using System.Net.Sockets;
using System.Text;
using System.Threading;

namespace StandIns
{
    static class WhoisServer
    {
        static readonly IPAddress RegistrarAddress = IPAddress.Parse("127.0.0.2");
        static readonly IPAddress IanaAddress = IPAddress.Parse("127.0.0.3");
        static string[][] records;

        public static void Start(string dataFile)
        {
            records = Program.ReadData(dataFile);
            foreach (IPAddress address in new[] { IPAddress.Loopback, RegistrarAddress, IanaAddress })
            {
                TcpListener listener = new TcpListener(address, 43);
                listener.Start();
                new Thread(() =>
                {
                    while (true)
                    {
                        TcpClient client = listener.AcceptTcpClient();
                        ThreadPool.QueueUserWorkItem(_ => Serve(client));
                    }
                }).Start();
            }
        }

        static void Serve(TcpClient client)
        {
            using (client)
            {
                NetworkStream stream = client.GetStream();
                string query = new StreamReader(stream, Encoding.ASCII).ReadLine() ?? "";
                IPAddress local = ((IPEndPoint)client.Client.LocalEndPoint).Address;
                byte[] reply = Encoding.ASCII.GetBytes(Answer(query.Trim(), local));
                stream.Write(reply, 0, reply.Length);
            }
        }

        static string Answer(string query, IPAddress local)
        {
            string name = query.ToLowerInvariant();
            IPAddress address;
            if (local.Equals(RegistrarAddress))
                return RegistrarAnswer(name);
            if (local.Equals(IanaAddress))
                return IanaAnswer(name);
            if (IPAddress.TryParse(name, out address) && address.AddressFamily == AddressFamily.InterNetwork)
                return NetworkAnswer(address);
            return RegistryAnswer(name);
        }

        static string[] Find(string kind, string key)
        {
            return records.FirstOrDefault(r => r[0] == kind && r[1] == key);
        }

        static string IanaAnswer(string label)
        {
            string[] tld = Find("tld", label);
            if (tld == null)
                return "% IANA WHOIS server\r\n\r\n% This query returned 0 objects.\r\n";
            return "% IANA WHOIS server\r\n\r\n" +
                   "domain:       " + label.ToUpperInvariant() + "\r\n\r\n" +
                   "whois:        " + tld[2] + "\r\n\r\n" +
                   "status:       ACTIVE\r\n";
        }

        static string RegistryAnswer(string name)
        {
            string[] domain = Find("domain", name);
            string[] tld = Find("tld", name.Substring(name.LastIndexOf('.') + 1));
            string header = "Whois Server Version 2.0\r\n\r\n";
            if (domain == null)
                return string.Format(tld == null ? "No match for \"{0}\"." : tld[3], name.ToUpperInvariant()) + "\r\n";
            return header +
                   "   Domain Name: " + name.ToUpperInvariant() + "\r\n" +
                   "   Registrar: " + domain[2] + "\r\n" +
                   "   Whois Server: " + domain[3] + "\r\n" +
                   "   Status: ok\r\n";
        }

        static string RegistrarAnswer(string name)
        {
            string[] domain = Find("domain", name);
            if (domain == null)
                return "No match for \"" + name.ToUpperInvariant() + "\".\r\n";
            return "Domain Name: " + name.ToUpperInvariant() + "\r\n" +
                   "Registrar: " + domain[2] + "\r\n" +
                   "Registrant Name: " + domain[4] + "\r\n" +
                   "Registrant Email: " + domain[5] + "\r\n" +
                   "Admin Email: " + domain[5] + "\r\n";
        }

        static string NetworkAnswer(IPAddress address)
        {
            string[] network = records.FirstOrDefault(r => r[0] == "network" &&
                ToNumber(IPAddress.Parse(r[1])) <= ToNumber(address) && ToNumber(address) <= ToNumber(IPAddress.Parse(r[2])));
            if (network == null)
                return "No match found for " + address + ".\r\n";
            return "NetRange:       " + network[1] + " - " + network[2] + "\r\n" +
                   "NetName:        " + network[3] + "\r\n" +
                   "OrgName:        " + network[4] + "\r\n";
        }

        static uint ToNumber(IPAddress address)
        {
            byte[] b = address.GetAddressBytes();
            return (uint)(b[0] << 24 | b[1] << 16 | b[2] << 8 | b[3]);
        }
    }
}
