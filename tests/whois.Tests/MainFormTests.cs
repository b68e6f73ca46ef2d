/*
 * xUnit tests that drive a real MainForm through its private controls, read by reflection, and
 * check the result label, the reply box and the taken and available lists after each lookup. Each
 * test gets a fresh instance, so the constructor clears both history files and opens a new form,
 * and Dispose closes it. Parallel runs are switched off because every test shares those two files
 * beside the program. Each action that may raise a modal window runs inside ModalWindow.During,
 * which closes that window and keeps its text.
 */
using System;
using System.IO;
using System.Linq;
using System.Reflection;
using System.Windows.Forms;
using Xunit;

[assembly: CollectionBehavior(DisableTestParallelization = true)]

namespace whois.Tests
{
    /// <summary>
    /// C1 to C5: MainForm as Program builds it, against the whois servers' stand-in (stubs/).
    /// </summary>
    public class MainFormTests : IDisposable
    {
        private MainForm form;

        public MainFormTests()
        {
            // File.Delete does not throw when the file is absent, so the form always starts with
            // empty lists, whatever an earlier test saved.
            File.Delete(Path.Combine(Application.StartupPath, "taken.txt"));
            File.Delete(Path.Combine(Application.StartupPath, "available.txt"));
            form = Open();
        }

        public void Dispose()
        {
            form.Dispose();
        }

        private static MainForm Open()
        {
            MainForm opened = new MainForm();
            opened.Show();
            return opened;
        }

        private T Get<T>(string name)
        {
            // GetField gives null for a name MainForm lacks, which ends in a
            // NullReferenceException, so renaming a control in MainForm means renaming it here
            // too.
            return (T)typeof(MainForm).GetField(name, BindingFlags.NonPublic | BindingFlags.Instance).GetValue(form);
        }

        private ModalWindow Search(string domain)
        {
            Get<TextBox>("txtDomain").Text = domain;
            // The returned ModalWindow has a null Window when nothing modal opened during the
            // click, which is how the tests show that no error box appeared.
            return ModalWindow.During(Get<Button>("btnSearch").PerformClick);
        }

        private string[] Items(string list)
        {
            return Get<ListBox>(list).Items.Cast<object>().Select(item => item.ToString()).ToArray();
        }

        private bool LookupEnabled
        {
            // Both must be enabled again once the search ends, so the form never stays locked
            // after a lookup.
            get { return Get<TextBox>("txtDomain").Enabled && Get<Button>("btnSearch").Enabled; }
        }

        [Fact]
        public void AvailableDomain()
        {
            Assert.Null(Search("free-to-register.com").Window);
            Assert.Equal("Available.", Get<Label>("lblResult").Text);
            // The lower-case quote expects the reply box to hold the lower-cased reply, the same
            // text that Whois.IsDomainAvailable matches against.
            Assert.Contains("no match for \"free-to-register.com\"", Get<TextBox>("txtResult").Text);
            Assert.Equal(new[] { "free-to-register.com" }, Items("lbAvailable"));
            Assert.True(LookupEnabled);
        }

        [Fact]
        public void TakenDomainShowsTheRegistrarsContactDetails()
        {
            Assert.Null(Search("HTTP://www.Example.com/index.html").Window);
            Assert.Equal("Taken.", Get<Label>("lblResult").Text);
            Assert.Contains("Registrant Name: Example Holdings", Get<TextBox>("txtResult").Text);
            Assert.Equal(new[] { "example.com" }, Items("lbTaken"));
            Assert.Equal("Browser: http://www.example.com", Get<GroupBox>("gbBrowser").Text);
            Assert.True(LookupEnabled);
        }

        [Fact]
        public void TldWithoutWhoisServerIsInvalid()
        {
            ModalWindow error = Search("example.zz");
            // ParseIanaResponseForTldWhoisServer finds no "whois:" line and puts the label in its
            // error, quoted as "zz".
            Assert.Contains("\"zz\"", error.Text);
            Assert.Equal("Invalid.", Get<Label>("lblResult").Text);
            Assert.Contains("this query returned 0 objects", Get<TextBox>("txtResult").Text);
        }

        [Fact]
        public void NameWithoutDotGoesToVerisign()
        {
            // "example" has no dot, so GetTopLevelDomain returns an empty string, yet the lookup
            // still ends without a message box.
            Assert.Null(Search("example").Window);
            Assert.Contains("No match for \"EXAMPLE\"", Get<TextBox>("txtResult").Text);
            Assert.True(LookupEnabled);
        }

        [Fact]
        public void BlankNameIsRefused()
        {
            Assert.Equal("Domain name cannot be left blank.", Search("  ").Text);
            Assert.True(LookupEnabled);
        }

        [Fact]
        public void HistoryComesBackAndAnEntryIsLookedUpAgain()
        {
            Search("example.com");
            Search("free-to-register.com");
            // Disposing and reopening makes the new form load its lists from the files that the
            // two searches wrote.
            form.Dispose();
            form = Open();

            Assert.Equal(new[] { "example.com" }, Items("lbTaken"));
            Assert.Equal(new[] { "free-to-register.com" }, Items("lbAvailable"));
            // Selecting the entry starts a lookup of it, so a modal window may open and must be
            // closed.
            ModalWindow.During(() => Get<ListBox>("lbTaken").SelectedIndex = 0);
            Assert.Equal("example.com", Get<TextBox>("txtDomain").Text);
            Assert.Equal("Taken.", Get<Label>("lblResult").Text);
        }

        [Fact]
        public void AboutOpensTheAboutBox()
        {
            ModalWindow about = ModalWindow.During(Get<ToolStripMenuItem>("aboutToolStripMenuItem").PerformClick);
            Assert.IsType<AboutBox>(about.Window);
            // The title comes from the assembly name in AboutBox, so renaming the assembly breaks
            // this check.
            Assert.Equal("About whois", about.Text);
        }
    }
}
