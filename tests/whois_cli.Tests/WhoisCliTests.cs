/*
 * Runs the built whois_cli.exe under mono as a child process and checks its standard output for a
 * registered domain, an unregistered one, a missing argument and a service that refuses
 * connections. FindRoot climbs from the test's base directory to the folder holding whois.slnx,
 * and Program is resolved from it once. Run demands exit code 0 in every case, so results and
 * errors are judged only by printed text.
 */
using System;
using System.Diagnostics;
using System.IO;
using Xunit;

namespace whois_cli.Tests
{
    /// <summary>
    /// K1 to K3: whois_cli.exe as built in src/whois_cli, run by Mono with its own configuration,
    /// against the whois web service's stand-in (stubs/).
    /// </summary>
    public class WhoisCliTests
    {
        private static readonly string Program = Path.Combine(FindRoot(), "src", "whois_cli", "bin", "Debug", "net48", "whois_cli.exe");

        private static string FindRoot()
        {
            string folder = AppDomain.CurrentDomain.BaseDirectory;
            // TrimEnd strips a trailing separator so that GetDirectoryName yields the parent
            // rather than the same folder.
            while (!File.Exists(Path.Combine(folder, "whois.slnx")))
                folder = Path.GetDirectoryName(folder.TrimEnd(Path.DirectorySeparatorChar));
            return folder;
        }

        private static string Run(string program, string arguments)
        {
            // Only the program path is quoted, and the arguments follow as given, so an empty
            // string passes no argument at all.
            ProcessStartInfo start = new ProcessStartInfo("mono", "\"" + program + "\" " + arguments)
            {
                UseShellExecute = false,
                RedirectStandardInput = true,
                RedirectStandardOutput = true
            };
            using (Process process = Process.Start(start))
            {
                // Output is read to the end before WaitForExit, so a full pipe cannot stall the
                // child.
                string output = process.StandardOutput.ReadToEnd();
                process.WaitForExit();
                Assert.Equal(0, process.ExitCode);
                return output;
            }
        }

        [Fact]
        public void RegisteredDomainPrintsTheWhoisText()
        {
            Assert.Contains("Whois Server: whois.registrar.example", Run(Program, "example.com"));
        }

        [Fact]
        public void UnregisteredDomainPrintsTheNotFoundAnswer()
        {
            Assert.Contains("No match for \"FREE-TO-REGISTER.COM\".", Run(Program, "free-to-register.com"));
        }

        [Fact]
        public void NoArgumentPrintsTheUsage()
        {
            // The match is exact, including the "\n" line endings.
            Assert.Equal("WhoIs Web Service Command Line Interface\nUsage:  whois <domain_name>\nExample:  whois w3c.org\n", Run(Program, ""));
        }

        [Fact]
        public void ServiceThatDoesNotAnswerPrintsTheError()
        {
            string folder = Path.Combine(Path.GetTempPath(), "whois_cli_down");
            Directory.CreateDirectory(folder);
            string copy = Path.Combine(folder, "whois_cli.exe");
            // Overwriting lets reruns reuse the folder, and the ".config" file beside the copy
            // becomes its app configuration, redirecting the service setting to localhost port 9.
            File.Copy(Program, copy, true);
            File.WriteAllText(copy + ".config",
                "<configuration><appSettings><add key=\"whois_cli.whoisws.USIWhois\" value=\"http://localhost:9/whois.asmx\" />" +
                "</appSettings></configuration>");

            // The failure still ends with exit code 0, and the refused connection appears only as
            // printed text.
            Assert.Contains("Connection refused", Run(copy, "example.com"));
        }
    }
}
