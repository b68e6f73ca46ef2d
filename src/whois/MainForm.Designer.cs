namespace whois
{
    partial class MainForm
    {
        /// <summary>
        /// Required designer variable.
        /// </summary>
        private System.ComponentModel.IContainer components = null;

        /// <summary>
        /// Clean up any resources being used.
        /// </summary>
        /// <param name="disposing">true if managed resources should be disposed; otherwise, false.</param>
        protected override void Dispose(bool disposing)
        {
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        #region Windows Form Designer generated code

        /// <summary>
        /// Required method for Designer support - do not modify
        /// the contents of this method with the code editor.
        /// </summary>
        private void InitializeComponent()
        {
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(MainForm));
            this.MainMenu = new System.Windows.Forms.MenuStrip();
            this.fileToolStripMenuItem = new System.Windows.Forms.ToolStripMenuItem();
            this.exitToolStripMenuItem = new System.Windows.Forms.ToolStripMenuItem();
            this.helpToolStripMenuItem = new System.Windows.Forms.ToolStripMenuItem();
            this.aboutToolStripMenuItem = new System.Windows.Forms.ToolStripMenuItem();
            this.mainStatus = new System.Windows.Forms.StatusStrip();
            this.MainSplitContainer = new System.Windows.Forms.SplitContainer();
            this.TopSplitContainer = new System.Windows.Forms.SplitContainer();
            this.gbLookup = new System.Windows.Forms.GroupBox();
            this.lblResult = new System.Windows.Forms.Label();
            this.btnSearch = new System.Windows.Forms.Button();
            this.txtDomain = new System.Windows.Forms.TextBox();
            this.RightSplitContainer = new System.Windows.Forms.SplitContainer();
            this.gbRelated = new System.Windows.Forms.GroupBox();
            this.lbTaken = new System.Windows.Forms.ListBox();
            this.gbHistory = new System.Windows.Forms.GroupBox();
            this.lbAvailable = new System.Windows.Forms.ListBox();
            this.BrowserSplitContainer = new System.Windows.Forms.SplitContainer();
            this.gbWhois = new System.Windows.Forms.GroupBox();
            this.txtResult = new System.Windows.Forms.TextBox();
            this.gbBrowser = new System.Windows.Forms.GroupBox();
            this.MainBrowser = new System.Windows.Forms.WebBrowser();
            this.MainMenu.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.MainSplitContainer)).BeginInit();
            this.MainSplitContainer.Panel1.SuspendLayout();
            this.MainSplitContainer.Panel2.SuspendLayout();
            this.MainSplitContainer.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.TopSplitContainer)).BeginInit();
            this.TopSplitContainer.Panel1.SuspendLayout();
            this.TopSplitContainer.Panel2.SuspendLayout();
            this.TopSplitContainer.SuspendLayout();
            this.gbLookup.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.RightSplitContainer)).BeginInit();
            this.RightSplitContainer.Panel1.SuspendLayout();
            this.RightSplitContainer.Panel2.SuspendLayout();
            this.RightSplitContainer.SuspendLayout();
            this.gbRelated.SuspendLayout();
            this.gbHistory.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.BrowserSplitContainer)).BeginInit();
            this.BrowserSplitContainer.Panel1.SuspendLayout();
            this.BrowserSplitContainer.Panel2.SuspendLayout();
            this.BrowserSplitContainer.SuspendLayout();
            this.gbWhois.SuspendLayout();
            this.gbBrowser.SuspendLayout();
            this.SuspendLayout();
            // 
            // MainMenu
            // 
            this.MainMenu.Items.AddRange(new System.Windows.Forms.ToolStripItem[] {
            this.fileToolStripMenuItem,
            this.helpToolStripMenuItem});
            resources.ApplyResources(this.MainMenu, "MainMenu");
            this.MainMenu.Name = "MainMenu";
            // 
            // fileToolStripMenuItem
            // 
            this.fileToolStripMenuItem.DropDownItems.AddRange(new System.Windows.Forms.ToolStripItem[] {
            this.exitToolStripMenuItem});
            this.fileToolStripMenuItem.Name = "fileToolStripMenuItem";
            resources.ApplyResources(this.fileToolStripMenuItem, "fileToolStripMenuItem");
            // 
            // exitToolStripMenuItem
            // 
            this.exitToolStripMenuItem.Name = "exitToolStripMenuItem";
            resources.ApplyResources(this.exitToolStripMenuItem, "exitToolStripMenuItem");
            this.exitToolStripMenuItem.Click += new System.EventHandler(this.exitToolStripMenuItem_Click);
            // 
            // helpToolStripMenuItem
            // 
            this.helpToolStripMenuItem.DropDownItems.AddRange(new System.Windows.Forms.ToolStripItem[] {
            this.aboutToolStripMenuItem});
            this.helpToolStripMenuItem.Name = "helpToolStripMenuItem";
            resources.ApplyResources(this.helpToolStripMenuItem, "helpToolStripMenuItem");
            // 
            // aboutToolStripMenuItem
            // 
            this.aboutToolStripMenuItem.Name = "aboutToolStripMenuItem";
            resources.ApplyResources(this.aboutToolStripMenuItem, "aboutToolStripMenuItem");
            this.aboutToolStripMenuItem.Click += new System.EventHandler(this.aboutToolStripMenuItem_Click);
            // 
            // mainStatus
            // 
            resources.ApplyResources(this.mainStatus, "mainStatus");
            this.mainStatus.Name = "mainStatus";
            // 
            // MainSplitContainer
            // 
            resources.ApplyResources(this.MainSplitContainer, "MainSplitContainer");
            this.MainSplitContainer.Name = "MainSplitContainer";
            // 
            // MainSplitContainer.Panel1
            // 
            this.MainSplitContainer.Panel1.Controls.Add(this.TopSplitContainer);
            // 
            // MainSplitContainer.Panel2
            // 
            this.MainSplitContainer.Panel2.Controls.Add(this.BrowserSplitContainer);
            // 
            // TopSplitContainer
            // 
            resources.ApplyResources(this.TopSplitContainer, "TopSplitContainer");
            this.TopSplitContainer.Name = "TopSplitContainer";
            // 
            // TopSplitContainer.Panel1
            // 
            this.TopSplitContainer.Panel1.Controls.Add(this.gbLookup);
            // 
            // TopSplitContainer.Panel2
            // 
            this.TopSplitContainer.Panel2.Controls.Add(this.RightSplitContainer);
            // 
            // gbLookup
            // 
            this.gbLookup.Controls.Add(this.lblResult);
            this.gbLookup.Controls.Add(this.btnSearch);
            this.gbLookup.Controls.Add(this.txtDomain);
            resources.ApplyResources(this.gbLookup, "gbLookup");
            this.gbLookup.Name = "gbLookup";
            this.gbLookup.TabStop = false;
            // 
            // lblResult
            // 
            resources.ApplyResources(this.lblResult, "lblResult");
            this.lblResult.MinimumSize = new System.Drawing.Size(135, 25);
            this.lblResult.Name = "lblResult";
            // 
            // btnSearch
            // 
            resources.ApplyResources(this.btnSearch, "btnSearch");
            this.btnSearch.Name = "btnSearch";
            this.btnSearch.UseVisualStyleBackColor = true;
            this.btnSearch.Click += new System.EventHandler(this.btnSearch_Click);
            // 
            // txtDomain
            // 
            resources.ApplyResources(this.txtDomain, "txtDomain");
            this.txtDomain.Name = "txtDomain";
            this.txtDomain.KeyPress += new System.Windows.Forms.KeyPressEventHandler(this.txtDomain_KeyPress);
            // 
            // RightSplitContainer
            // 
            resources.ApplyResources(this.RightSplitContainer, "RightSplitContainer");
            this.RightSplitContainer.Name = "RightSplitContainer";
            // 
            // RightSplitContainer.Panel1
            // 
            this.RightSplitContainer.Panel1.Controls.Add(this.gbRelated);
            // 
            // RightSplitContainer.Panel2
            // 
            this.RightSplitContainer.Panel2.Controls.Add(this.gbHistory);
            // 
            // gbRelated
            // 
            resources.ApplyResources(this.gbRelated, "gbRelated");
            this.gbRelated.Controls.Add(this.lbTaken);
            this.gbRelated.Name = "gbRelated";
            this.gbRelated.TabStop = false;
            // 
            // lbTaken
            // 
            resources.ApplyResources(this.lbTaken, "lbTaken");
            this.lbTaken.ForeColor = System.Drawing.Color.Red;
            this.lbTaken.FormattingEnabled = true;
            this.lbTaken.Name = "lbTaken";
            this.lbTaken.SelectedIndexChanged += new System.EventHandler(this.lbTaken_SelectedIndexChanged);
            // 
            // gbHistory
            // 
            resources.ApplyResources(this.gbHistory, "gbHistory");
            this.gbHistory.Controls.Add(this.lbAvailable);
            this.gbHistory.ForeColor = System.Drawing.SystemColors.ControlText;
            this.gbHistory.Name = "gbHistory";
            this.gbHistory.TabStop = false;
            // 
            // lbAvailable
            // 
            resources.ApplyResources(this.lbAvailable, "lbAvailable");
            this.lbAvailable.ForeColor = System.Drawing.Color.Green;
            this.lbAvailable.FormattingEnabled = true;
            this.lbAvailable.Name = "lbAvailable";
            this.lbAvailable.SelectedIndexChanged += new System.EventHandler(this.lbAvailable_SelectedIndexChanged);
            // 
            // BrowserSplitContainer
            // 
            resources.ApplyResources(this.BrowserSplitContainer, "BrowserSplitContainer");
            this.BrowserSplitContainer.Name = "BrowserSplitContainer";
            // 
            // BrowserSplitContainer.Panel1
            // 
            this.BrowserSplitContainer.Panel1.Controls.Add(this.gbWhois);
            // 
            // BrowserSplitContainer.Panel2
            // 
            this.BrowserSplitContainer.Panel2.Controls.Add(this.gbBrowser);
            // 
            // gbWhois
            // 
            this.gbWhois.Controls.Add(this.txtResult);
            resources.ApplyResources(this.gbWhois, "gbWhois");
            this.gbWhois.Name = "gbWhois";
            this.gbWhois.TabStop = false;
            // 
            // txtResult
            // 
            this.txtResult.BackColor = System.Drawing.SystemColors.ControlLightLight;
            resources.ApplyResources(this.txtResult, "txtResult");
            this.txtResult.Name = "txtResult";
            this.txtResult.ReadOnly = true;
            // 
            // gbBrowser
            // 
            this.gbBrowser.Controls.Add(this.MainBrowser);
            resources.ApplyResources(this.gbBrowser, "gbBrowser");
            this.gbBrowser.Name = "gbBrowser";
            this.gbBrowser.TabStop = false;
            // 
            // MainBrowser
            // 
            resources.ApplyResources(this.MainBrowser, "MainBrowser");
            this.MainBrowser.MinimumSize = new System.Drawing.Size(22, 25);
            this.MainBrowser.Name = "MainBrowser";
            this.MainBrowser.DocumentCompleted += new System.Windows.Forms.WebBrowserDocumentCompletedEventHandler(this.MainBrowser_DocumentCompleted);
            // 
            // MainForm
            // 
            resources.ApplyResources(this, "$this");
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.Controls.Add(this.MainSplitContainer);
            this.Controls.Add(this.mainStatus);
            this.Controls.Add(this.MainMenu);
            this.MainMenuStrip = this.MainMenu;
            this.Name = "MainForm";
            this.WindowState = System.Windows.Forms.FormWindowState.Maximized;
            this.MainMenu.ResumeLayout(false);
            this.MainMenu.PerformLayout();
            this.MainSplitContainer.Panel1.ResumeLayout(false);
            this.MainSplitContainer.Panel2.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.MainSplitContainer)).EndInit();
            this.MainSplitContainer.ResumeLayout(false);
            this.TopSplitContainer.Panel1.ResumeLayout(false);
            this.TopSplitContainer.Panel2.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.TopSplitContainer)).EndInit();
            this.TopSplitContainer.ResumeLayout(false);
            this.gbLookup.ResumeLayout(false);
            this.gbLookup.PerformLayout();
            this.RightSplitContainer.Panel1.ResumeLayout(false);
            this.RightSplitContainer.Panel2.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.RightSplitContainer)).EndInit();
            this.RightSplitContainer.ResumeLayout(false);
            this.gbRelated.ResumeLayout(false);
            this.gbHistory.ResumeLayout(false);
            this.BrowserSplitContainer.Panel1.ResumeLayout(false);
            this.BrowserSplitContainer.Panel2.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.BrowserSplitContainer)).EndInit();
            this.BrowserSplitContainer.ResumeLayout(false);
            this.gbWhois.ResumeLayout(false);
            this.gbWhois.PerformLayout();
            this.gbBrowser.ResumeLayout(false);
            this.ResumeLayout(false);
            this.PerformLayout();

        }

        #endregion

        private System.Windows.Forms.MenuStrip MainMenu;
        private System.Windows.Forms.ToolStripMenuItem fileToolStripMenuItem;
        private System.Windows.Forms.ToolStripMenuItem exitToolStripMenuItem;
        private System.Windows.Forms.ToolStripMenuItem helpToolStripMenuItem;
        private System.Windows.Forms.ToolStripMenuItem aboutToolStripMenuItem;
        private System.Windows.Forms.StatusStrip mainStatus;
        private System.Windows.Forms.SplitContainer MainSplitContainer;
        private System.Windows.Forms.GroupBox gbLookup;
        private System.Windows.Forms.GroupBox gbHistory;
        private System.Windows.Forms.ListBox lbAvailable;
        private System.Windows.Forms.Label lblResult;
        private System.Windows.Forms.GroupBox gbRelated;
        private System.Windows.Forms.ListBox lbTaken;
        private System.Windows.Forms.Button btnSearch;
        private System.Windows.Forms.TextBox txtDomain;
        private System.Windows.Forms.SplitContainer TopSplitContainer;
        private System.Windows.Forms.SplitContainer RightSplitContainer;
        private System.Windows.Forms.SplitContainer BrowserSplitContainer;
        private System.Windows.Forms.TextBox txtResult;
        private System.Windows.Forms.WebBrowser MainBrowser;
        private System.Windows.Forms.GroupBox gbWhois;
        private System.Windows.Forms.GroupBox gbBrowser;
    }
}
