using System.IO;
using System.Linq;
using System.Windows.Forms;

namespace whois
{
    /// <summary>
    /// This class keeps the taken and the available domains, one a line, in text files beside the
    /// program.
    /// </summary>
    internal static class History
    {
        private static string TakenFile
        {
            get { return Path.Combine(Application.StartupPath, "taken.txt"); }
        }

        private static string AvailableFile
        {
            get { return Path.Combine(Application.StartupPath, "available.txt"); }
        }

        internal static string[] GetTaken()
        {
            return Read(TakenFile);
        }

        internal static string[] GetAvailable()
        {
            return Read(AvailableFile);
        }

        /// <summary>
        /// Rewrites the available list when the flag is set, the taken list otherwise.
        /// </summary>
        internal static void WriteAllListItemsToFile(ListBox.ObjectCollection items, bool available)
        {
            File.WriteAllLines(available ? AvailableFile : TakenFile, items.Cast<object>().Select(item => item.ToString()));
        }

        private static string[] Read(string file)
        {
            return File.Exists(file) ? File.ReadAllLines(file) : new string[0];
        }
    }
}
