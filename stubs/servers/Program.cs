// Starts the stand-ins for the internet's servers on this machine: the whois servers on port 43
// (WhoisServer.cs) and, on port 80, the update and licence server under /servidor/ (UpdateServer.cs)
// and the whois web service under /whois/ (WhoisWebService.cs).
using System;
using System.IO;
using System.Linq;
using System.Net;
using System.Text;
using System.Threading;

namespace StandIns
{
    static class Program
    {
        static void Main()
        {
            string folder = AppDomain.CurrentDomain.BaseDirectory;
            WhoisServer.Start(Path.Combine(folder, "whois.data"));
            UpdateServer.Load(Path.Combine(folder, "updates.data"), Path.Combine(folder, "uploads"));

            HttpListener listener = new HttpListener();
            listener.Prefixes.Add("http://*:80/");
            listener.Start();
            Console.WriteLine("Stand-in servers listening on ports 43 and 80.");
            while (true)
            {
                HttpListenerContext context = listener.GetContext();
                ThreadPool.QueueUserWorkItem(_ => Serve(context));
            }
        }

        /// <summary>
        /// The records of a data file of the stand-ins: one a line, fields split by "|", without
        /// blank lines and "#" comments.
        /// </summary>
        public static string[][] ReadData(string file)
        {
            return File.ReadAllLines(file)
                .Where(line => line.Length > 0 && !line.StartsWith("#"))
                .Select(line => line.Split('|')).ToArray();
        }

        static void Serve(HttpListenerContext context)
        {
            string path = context.Request.Url.AbsolutePath;
            int status = 200;
            string contentType = "text/xml; charset=utf-8";
            string body;
            try
            {
                if (path.StartsWith("/servidor/"))
                    body = UpdateServer.Answer(context.Request);
                else if (path.StartsWith("/whois/"))
                    body = WhoisWebService.Answer(context.Request, out status);
                else
                {
                    status = 404;
                    contentType = "text/plain";
                    body = "Not found";
                }
            }
            catch (Exception ex)
            {
                status = 500;
                contentType = "text/plain";
                body = ex.Message;
            }
            byte[] bytes = Encoding.UTF8.GetBytes(body);
            context.Response.StatusCode = status;
            context.Response.ContentType = contentType;
            context.Response.ContentLength64 = bytes.Length;
            context.Response.OutputStream.Write(bytes, 0, bytes.Length);
            context.Response.Close();
        }
    }
}
