using System;
using System.IO;
using System.Net.Sockets;
using System.Text;
using System.Text.RegularExpressions;

namespace whois
{
    /// <summary>
    /// This class speaks the whois protocol (TCP port 43) and reads the replies of IANA and the
    /// registries.
    /// </summary>
    internal static class Whois
    {
        /// <summary>
        /// Lower-cased phrases with which registries say that a domain is not registered.
        /// </summary>
        private static readonly string[] NotFoundAnswers =
        {
            "no match for", "not found", "no entries found", "no data found", "no matching record"
        };

        /// <summary>
        /// Turns what was typed ("HTTP://www.Example.com/page") into the bare domain ("example.com").
        /// </summary>
        internal static string SanitizeDomain(string domain)
        {
            domain = domain.Trim().ToLower();

            int index = domain.IndexOf("://");
            if (index >= 0)
                domain = domain.Substring(index + 3);

            index = domain.IndexOf('/');
            if (index >= 0)
                domain = domain.Substring(0, index);

            if (domain.StartsWith("www."))
                domain = domain.Substring(4);

            return domain;
        }

        /// <summary>
        /// The last label of the domain, or an empty string when it has no dot.
        /// </summary>
        internal static string GetTopLevelDomain(string domain)
        {
            int index = domain.LastIndexOf('.');
            return index < 0 ? string.Empty : domain.Substring(index + 1);
        }

        /// <summary>
        /// Sends one query line to the server on port 43 and returns the whole reply, read until the
        /// server closes the connection.
        /// </summary>
        internal static string Query(string query, string server)
        {
            using (TcpClient client = new TcpClient(server, 43))
            using (NetworkStream stream = client.GetStream())
            {
                byte[] request = Encoding.ASCII.GetBytes(query + "\r\n");
                stream.Write(request, 0, request.Length);

                using (StreamReader reader = new StreamReader(stream, Encoding.UTF8))
                    return reader.ReadToEnd();
            }
        }

        /// <summary>
        /// Finds the TLD's whois server in the "whois:" line of IANA's (lower-cased) reply.
        /// </summary>
        internal static bool ParseIanaResponseForTldWhoisServer(string tld, string response, out string tldUrl, out string errorMessage)
        {
            Match match = Regex.Match(response, @"^whois:[ \t]*(\S+)", RegexOptions.Multiline);
            tldUrl = match.Success ? match.Groups[1].Value : string.Empty;
            errorMessage = match.Success ? string.Empty : "No whois server was found for the top level domain \"" + tld + "\".";
            return match.Success;
        }

        /// <summary>
        /// True when the registry's (lower-cased) reply is one of the usual not-found answers.
        /// </summary>
        internal static bool IsDomainAvailable(string domain, string response)
        {
            foreach (string answer in NotFoundAnswers)
            {
                if (response.Contains(answer))
                    return true;
            }
            return false;
        }

        /// <summary>
        /// The contact details of a taken domain: the reply of the registrar's server that the
        /// registry names in a "whois server:" line, otherwise the registry's reply itself.
        /// </summary>
        internal static bool ParseTldResponseForDomainContactInfo(string domain, string response, string tldUrl, out string contactInfo, out string errorMessage)
        {
            contactInfo = response;
            errorMessage = string.Empty;

            Match match = Regex.Match(response, @"whois server:[ \t]*(\S+)");
            if (!match.Success || match.Groups[1].Value == tldUrl)
                return true;

            try
            {
                contactInfo = Query(domain, match.Groups[1].Value);
                return true;
            }
            catch (Exception ex)
            {
                errorMessage = ex.Message;
                return false;
            }
        }
    }
}
