using System;
using System.Windows.Forms;

namespace WhoIs
{
	static class Program
	{
		/// <summary>
		/// The main entry point for the application.
		/// </summary>
		[STAThread]
		static void Main(string[] args)
		{
			// Must run before any window is created.
			Application.EnableVisualStyles();
			Application.SetCompatibleTextRenderingDefault(false);
			// The main form runs the message loop. The dialog here is opened from it.
			Application.Run(new MainForm());
		}
	}
}
