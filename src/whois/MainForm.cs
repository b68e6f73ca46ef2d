/*
 * Runs a two-step domain lookup from the UI. A search trims and sanitizes the entered name, asks
 * whois.iana.org which server handles its TLD, queries that server, and marks the domain
 * available, taken or invalid. Each outcome updates the result label, the raw text box and the two
 * history lists, and each list is rewritten to its file through History whenever it changes.
 * Lookup controls are disabled during the search and re-enabled in the finally block, or by
 * DocumentCompleted when a taken domain starts a page load. Picking a history entry starts a new
 * search, and the ignore flags mute that while code edits the lists.
 */
using System;
using System.Collections.Generic;
using System.Drawing;
using System.Linq;
using System.Windows.Forms;

namespace whois
{
    public partial class MainForm : Form
    {
        /// <summary>
        /// Keys.Enter cast to char is the carriage return that KeyPress reports for the Enter key.
        /// </summary>
        private readonly char EnterKey = (char)Keys.Enter;
        /// <summary>
        /// Set by ShowTaken when it starts navigating; it tells the search's finally block to leave
        /// the controls disabled until DocumentCompleted.
        /// </summary>
        private bool browserLaunched = false;
        /// <summary>
        /// While true, the matching SelectedIndexChanged handler does nothing, so selection changes
        /// caused by inserting or removing history items do not start a new search.
        /// </summary>
        private bool ignoreAvailableSelectedIndexChange = false;
        private bool ignoreTakenSelectedIndexChange = false;

        public MainForm()
        {
            InitializeComponent();
            Init();
        }

        private void Init()
        {
            // The top band is a fixed 75 pixels; the other splitters are fractions of the current
            // width, so a 1000-pixel TopSplitContainer gets its splitter at 300.
            MainSplitContainer.SplitterDistance = 75;
            TopSplitContainer.SplitterDistance = (int)(TopSplitContainer.Width * .30);
            RightSplitContainer.SplitterDistance = (int)(RightSplitContainer.Width * .50);
            BrowserSplitContainer.SplitterDistance = (int)(BrowserSplitContainer.Width * .40);
            LoadHistory();
        }

        private void SetControlEnable(bool flag)
        {
            txtDomain.Enabled = flag;
            btnSearch.Enabled = flag;
        }

        private void exitToolStripMenuItem_Click(object sender, EventArgs e)
        {
            Application.Exit();
        }

        private void aboutToolStripMenuItem_Click(object sender, EventArgs e)
        {
            AboutBox aboutBox = new AboutBox();
            aboutBox.ShowDialog();
        }

        /// <summary>
        /// Clears the previous result first, then validates, then disables input before the network
        /// queries, so a blank name returns with the controls still enabled.
        /// </summary>
        private void btnSearch_Click(object sender, EventArgs e)
        {
            //reset
            browserLaunched = false;
            lblResult.Text = string.Empty;
            lblResult.ForeColor = Color.Black;

            BrowserSplitContainer.Panel1Collapsed = false;
            BrowserSplitContainer.Panel2Collapsed = false;
            gbBrowser.Text = "Browser";
            txtResult.Clear();
            MainBrowser.Navigate("about:blank");

            string domain = txtDomain.Text.Trim();

            if (domain.Length == 0)
            {
                Helper.ShowErrorMessage("Domain name cannot be left blank.");
                return;
            }

            PreventLookup();

            //format the url
            domain = Whois.SanitizeDomain(domain);

            try
            {
                //get the TLD for the domain
                string tld = Whois.GetTopLevelDomain(domain);

                // Returning from inside try still runs finally, which re-enables the controls
                // because no browser was launched.
                if (string.IsNullOrEmpty(tld.Trim()))
                {
                    //if the TLD was empty, do a query with the standard whois.verisign-grs.com server
                    Search(domain);
                    return;
                }

                //ask IANA for the whois server of the TLD
                string whois = Whois.Query(tld, "whois.iana.org").ToLower();

                string tldUrl = string.Empty;
                string errorMessage = string.Empty;

                // On failure the domain is labeled invalid and filed in the taken history, and the
                // raw IANA reply is shown so the user can see why.
                if (!Whois.ParseIanaResponseForTldWhoisServer(tld, whois, out tldUrl, out errorMessage))
                {
                    Helper.ShowErrorMessage(errorMessage);
                    ShowInvalidDomain(domain);
                    txtResult.Lines = whois.Split(new[] { "\n" }, StringSplitOptions.None);

                    return;
                }

                //do the domain lookup
                whois = Whois.Query(domain, tldUrl).ToLower();

                // For an available domain browserLaunched stays false, so finally re-enables input
                // right away even though GoSearch starts a page load.
                if (Whois.IsDomainAvailable(domain, whois))
                {
                    ShowAvailable(domain);
                    txtResult.Lines = whois.Split(new[] { "\n" }, StringSplitOptions.None);
                    MainBrowser.GoSearch();

                    return;
                }

                //if execution made it here the domain appears taken
                ShowTaken(domain);

                string contactInfo = string.Empty;
                // ShowTaken has already set browserLaunched, so input stays disabled until the
                // site finishes loading.
                Whois.ParseTldResponseForDomainContactInfo(domain, whois, tldUrl, out contactInfo, out errorMessage);
                txtResult.Lines = contactInfo.Split(new[] { "\n" }, StringSplitOptions.None);
            }
            catch (Exception ex)
            {
                Helper.ShowErrorMessage("Unexpected error during query. Error: {0}.", ex.Message);
            }
            finally
            {
                //if the browser is not loading a page, re-enable the lookup controls.
                if (!browserLaunched)
                    EnableLookup();
            }
        }

        private void DisplayErrorResult(string msg)
        {
            lblResult.Text = msg;
            lblResult.ForeColor = Color.Red;
        }

        private void ShowAvailable(string url)
        {
            // Both flags are raised because the history update edits both lists, and they are
            // cleared afterwards so user selections work again.
            ignoreAvailableSelectedIndexChange = true;
            ignoreTakenSelectedIndexChange = true;

            lblResult.Text = "Available.";
            lblResult.ForeColor = Color.Green;

            WriteAvailableHistory(url);

            ignoreAvailableSelectedIndexChange = false;
            ignoreTakenSelectedIndexChange = false;
        }

        private void ShowTaken(string url)
        {
            ignoreAvailableSelectedIndexChange = true;
            ignoreTakenSelectedIndexChange = true;

            lblResult.Text = "Taken.";
            lblResult.ForeColor = Color.Red;

            WriteTakenHistory(url);

            string result = "http://www." + url;
            gbBrowser.Text = "Browser: " + result;

            // Set before Navigate so the search's finally block sees it and leaves the controls
            // disabled.
            browserLaunched = true;
            MainBrowser.Navigate(result);

            ignoreAvailableSelectedIndexChange = false;
            ignoreTakenSelectedIndexChange = false;
        }

        private void ShowInvalidDomain(string url)
        {
            ignoreAvailableSelectedIndexChange = true;
            ignoreTakenSelectedIndexChange = true;

            lblResult.Text = "Invalid.";
            lblResult.ForeColor = Color.Red;

            // Invalid domains are filed with the taken ones and dropped from the available list.
            WriteTakenHistory(url);

            ignoreAvailableSelectedIndexChange = false;
            ignoreTakenSelectedIndexChange = false;
        }

        private void MainBrowser_DocumentCompleted(object sender, WebBrowserDocumentCompletedEventArgs e)
        {
            // Fires for every completed page, including the about:blank reset at the start of each
            // search.
            EnableLookup();
        }

        private void lbTaken_SelectedIndexChanged(object sender, EventArgs e)
        {
            if (!ignoreTakenSelectedIndexChange)
            {
                // Fills the box and reuses the button's click path, so a history pick goes through
                // the same validation and lookup as typed input.
                txtDomain.Text = lbTaken.SelectedItem.ToString();
                btnSearch.PerformClick();
            }
        }

        private void lbAvailable_SelectedIndexChanged(object sender, EventArgs e)
        {
            if (!ignoreAvailableSelectedIndexChange)
            {
                txtDomain.Text = lbAvailable.SelectedItem.ToString();
                btnSearch.PerformClick();
            }
        }

        private void Search(string domain)
        {
            // Unlike the main path, this reply is not lowercased, the label stays empty and no
            // history is written.
            string whois = Whois.Query(domain, "whois.verisign-grs.com");
            txtResult.Lines = whois.Split(new[] { "\n" }, StringSplitOptions.None);
        }

        private void PreventLookup()
        {
            SetControlEnable(false);
            this.Cursor = Cursors.WaitCursor;
        }

        private void EnableLookup()
        {
            SetControlEnable(true);
            this.Cursor = Cursors.Default;
        }

        private void txtDomain_KeyPress(object sender, KeyPressEventArgs e)
        {
            if (e.KeyChar == EnterKey)
            {
                // Marking the key handled suppresses the text box's default processing of Enter.
                e.Handled = true;
                btnSearch.PerformClick();
            }
        }

        private void LoadHistory()
        {
            lbTaken.Items.AddRange(History.GetTaken());
            lbAvailable.Items.AddRange(History.GetAvailable());
        }

        private void WriteAvailableHistory(string url)
        {
            //add to available
            if (!lbAvailable.Items.Contains(url))
            {
                // New entries go to the top and duplicates are skipped, and the file is rewritten
                // only when a list changed. The flag is true for the available list's file and
                // false for the taken list's, the same pairing used throughout.
                lbAvailable.Items.Insert(0, url);
                History.WriteAllListItemsToFile(lbAvailable.Items, true);
            }

            //and remove from taken
            if (lbTaken.Items.Contains(url))
            {
                lbTaken.Items.Remove(url);
                History.WriteAllListItemsToFile(lbTaken.Items, false);
            }
        }

        private void WriteTakenHistory(string url)
        {
            //add to taken
            if (!lbTaken.Items.Contains(url))
            {
                lbTaken.Items.Insert(0, url);
                History.WriteAllListItemsToFile(lbTaken.Items, false);
            }

            //and remove from available
            if (lbAvailable.Items.Contains(url))
            {
                lbAvailable.Items.Remove(url);
                History.WriteAllListItemsToFile(lbAvailable.Items, true);
            }
        }
    }
}
