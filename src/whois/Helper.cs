/*
 * Formats messages with composite format strings using the current thread's culture, and shows
 * formatted error text in a modal box with an OK button and an error icon.
 */
using System.Globalization;
using System.Resources;
using System.Threading;
using System.Windows.Forms;

namespace whois
{
    /// <summary>
    /// This class holds formatting and message box helpers for the application.
    /// </summary>
    internal static class Helper
    {
        internal static CultureInfo CurrentCulture
        {
            get
            {
                return Thread.CurrentThread.CurrentCulture;
            }
        }

        internal static DialogResult ShowErrorMessage(string msg, params object[] args)
        {
            string errorMsg = Format(msg, args);
            return MessageBox.Show(errorMsg, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error);
        }

        /// <summary>
        /// Returns msg unchanged when args is null or when string.Format throws, for example on a
        /// stray brace. A call with no args still formats, because params passes an empty array.
        /// </summary>
        internal static string Format(string msg, params object[] args)
        {
            string formattedMessage = msg;

            if (args != null)
            {
                try
                {
                    formattedMessage = string.Format(Helper.CurrentCulture, msg, args);
                }
                catch
                {
                }
            }

            return formattedMessage;
        }
    }
}
