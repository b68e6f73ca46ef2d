namespace whois_cli {
    using System;
    using whoisws;
    using System.Runtime.InteropServices;


    class whois_cli {
        //needed for reading from console
        private const UInt32 STD_INPUT_HANDLE = unchecked((UInt32)(-10));
        private const UInt32 ENABLE_LINE_INPUT = 0x0002;
        private const UInt32 ENABLE_ECHO_INPUT = 0x0004;

        private static readonly IntPtr INVALID_HANDLE_VALUE = new IntPtr(-1);
        
        [DllImport("kernel32", SetLastError=true)]
        static extern IntPtr GetStdHandle(UInt32 nStdHandle);
        [DllImport("kernel32", SetLastError = true)]
        static extern bool GetConsoleMode(IntPtr hConsoleHandle, out UInt32 lpMode);
        [DllImport("kernel32", SetLastError = true)]
        static extern bool SetConsoleMode(IntPtr hConsoleHandle, UInt32 dwMode);


        /// shows command line usage for this tool
        private static void ShowHelp() {
            Console.WriteLine("WhoIs Web Service Command Line Interface");
            Console.WriteLine("Usage:  whois <domain_name>");
            Console.WriteLine("Example:  whois w3c.org");
            Pause("Press any key to continue...");
            return;
        }

        // mimic as if they pressed any key when running whois.exe by itself
        private static void Pause(string sMsg) {
            IntPtr hInput = GetStdHandle(STD_INPUT_HANDLE);
            UInt32 mode;

            if (hInput != INVALID_HANDLE_VALUE && GetConsoleMode(hInput, out mode)) { 
                // Line input and echo are cleared, so Read returns after any one key, which is
                // not shown.
                UInt32 newMode = mode & ~(ENABLE_LINE_INPUT | ENABLE_ECHO_INPUT);
                // If the mode cannot be set, or input is redirected and has no console mode, the
                // prompt is skipped and nothing blocks.
                if (SetConsoleMode(hInput,newMode)) {
                    Console.Write(sMsg);
                    Console.Read();
                    Console.WriteLine();
                }
            }
        }
        
        /// calls WhoIs WebService with the domain name supplied as a command line arg
        [STAThread]
        static void Main(string[] args) {
            string sDomain;
            string sAgentID = "";
            if (args.Length==0) {
                ShowHelp();
                return;
            }
            else {
                sDomain = args[0];
            }

            try {
                // A missing AgentID key yields null, which is sent to the service as is.
                sAgentID = System.Configuration.ConfigurationSettings.AppSettings["AgentID"];
                USIWhois ws = new USIWhois();
                // The call blocks until the service answers or the proxy's timeout expires.
                string sResponse = ws.GetWhois(sDomain, sAgentID);
                Console.WriteLine(sResponse);
            }
            catch (Exception e) {
                // Every failure, including network errors and SOAP faults, prints only its
                // message, and the process still exits normally.
                Console.WriteLine(e.Message);
            }
        }
    }
}
