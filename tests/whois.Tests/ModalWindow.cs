using System;
using System.Reflection;
using System.Windows.Forms;

namespace whois.Tests
{
    /// <summary>
    /// Test helper: while the trigger runs, waits for the modal window (a message box or a dialog)
    /// that opens on the test's thread, keeps its text and closes it.
    /// </summary>
    internal class ModalWindow
    {
        internal Form Window;
        internal string Text;

        internal static ModalWindow During(Action trigger)
        {
            ModalWindow seen = new ModalWindow();
            using (Timer timer = new Timer { Interval = 50 })
            {
                timer.Tick += (sender, e) =>
                {
                    foreach (Form form in Application.OpenForms)
                    {
                        if (!form.Modal)
                            continue;
                        timer.Stop();
                        seen.Window = form;
                        // Mono's message box keeps its message in the field msgbox_text.
                        FieldInfo message = form.GetType().GetField("msgbox_text", BindingFlags.NonPublic | BindingFlags.Instance);
                        seen.Text = message == null ? form.Text : (string)message.GetValue(form);
                        form.DialogResult = DialogResult.OK;
                        break;
                    }
                };
                timer.Start();
                trigger();
            }
            return seen;
        }
    }
}
