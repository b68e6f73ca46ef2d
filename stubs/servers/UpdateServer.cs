// Stand-in for the update and licence server that Servidor.vb asks (http://www.updates.example/
// servidor/?...). "con" says the server is up; "act=<software>&ver=<version>&ext=<extension>" gives
// the newer version that updates.data holds; every licence request ("sof=...&dat=...") is refused;
// an uploaded file is stored in the uploads folder and acknowledged.
using System;
using System.IO;
using System.Linq;
using System.Net;
using System.Text;

namespace StandIns
{
    static class UpdateServer
    {
        static string[][] versions;
        static string uploadFolder;

        public static void Load(string dataFile, string uploads)
        {
            versions = Program.ReadData(dataFile);
            uploadFolder = uploads;
        }

        static string Reply(string type, string message)
        {
            return "<respuestas><respuesta tipo=\"" + type + "\">" + message + "</respuesta></respuestas>";
        }

        public static string Answer(HttpListenerRequest request)
        {
            if (request.HttpMethod == "POST")
                return Upload(request);

            string query = request.Url.Query.TrimStart('?');
            var arguments = System.Web.HttpUtility.ParseQueryString(query);
            if (query == "con")
                return Reply("ok", "1");
            if (arguments["act"] != null)
            {
                string[] entry = versions.FirstOrDefault(v => v[0] == arguments["act"] && v[1] == arguments["ext"]);
                Version current;
                if (entry != null && Version.TryParse(arguments["ver"], out current) && new Version(entry[2]) > current)
                    return Reply("ok", entry[2]);
                return Reply("no", "0");
            }
            // Licence requests (sof=...&dat=...) and anything else: refused.
            return Reply("no", "0");
        }

        /// <summary>
        /// Stores the file of a multipart/form-data upload (WebClient.UploadFile) under its own name.
        /// </summary>
        static string Upload(HttpListenerRequest request)
        {
            Encoding bytes = Encoding.GetEncoding("iso-8859-1");
            string body = new StreamReader(request.InputStream, bytes).ReadToEnd();
            string boundary = "--" + request.ContentType.Split(new[] { "boundary=" }, StringSplitOptions.None)[1].Trim('"');

            int nameStart = body.IndexOf("filename=\"") + 10;
            string name = Path.GetFileName(body.Substring(nameStart, body.IndexOf('"', nameStart) - nameStart));
            int start = body.IndexOf("\r\n\r\n", nameStart) + 4;
            int end = body.IndexOf("\r\n" + boundary, start);
            if (nameStart < 10 || name.Length == 0 || end < 0)
                return Reply("no", "0");

            Directory.CreateDirectory(uploadFolder);
            File.WriteAllBytes(Path.Combine(uploadFolder, name), bytes.GetBytes(body.Substring(start, end - start)));
            return Reply("ok", "ok");
        }
    }
}
