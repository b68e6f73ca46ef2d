/*
 * Lets the user pick a text file, build a list of names to replace, pair them line by line with
 * new names and rewrite the file with every replacement applied. Opening a file sets server_file
 * and enables the Replace button. The two list buttons then fill the old-names box from
 * MainForm.country when server_file is set, or else by re-sorting the box's own lines. The Replace
 * button reads the whole file, applies each old→new pair in list order and writes the result back
 * to the same path.
 */
using System;
using System.ComponentModel;
using System.Collections.Generic;
using System.IO;
using System.Windows.Forms;

namespace WhoIs
{
	/// <summary>
	/// Description of Replace.
	/// </summary>
	public partial class Replace : Form
	{
		/// <summary>
		/// Set when the chosen file name ends with "Whois Servers.txt"; it picks where the list
		/// buttons get their names and whether Replace trims each line.
		/// </summary>
		private bool server_file;

		public Replace()
		{
			//
			// The InitializeComponent() call is required for Windows Forms designer support.
			//
			InitializeComponent();
            toolTip1.SetToolTip(label1, "Whois Servers.txt or text file path");
            toolTip1.SetToolTip(textBox_txt_File, "Whois Servers.txt or text file path");
            toolTip1.SetToolTip(button_Open_txt_File, "Opens Whois Servers.txt or a text file");
			toolTip1.SetToolTip(label2, "One or more name to replace");
            toolTip1.SetToolTip(textBox_Old_Countries, "One or more name to replace");
			toolTip1.SetToolTip(label3, "One or more new name (same number of items for the 2 lists)");
            toolTip1.SetToolTip(textBox_New_Countries, "One or more new name (same number of items for the 2 lists)");
            toolTip1.SetToolTip(button_Get_Countries_List, "Gets the countries names sorted alphabetically");
            toolTip1.SetToolTip(button_List_byLength, "Gets the countries names sorted by length (most successful with a Replace tool)");
			toolTip1.SetToolTip(button_Replace_List, "Permanently replaces the old names by the new names in the opened file");
		}

		void button_OK_Click(object sender, EventArgs e)
		{
			Close();
		}

        void button_Open_txt_File_Click(object sender, EventArgs e)
		{
            try
            {
                openFileDialog1.FileName="Whois Servers.txt";
                openFileDialog1.Filter = "Text File (*.txt)|*.txt|All Files (*.*)|*.*";
            }
            catch (Exception ex)
            {
                MessageBox.Show(ex.Message, "WhoIs");
                return;
            }
            if (openFileDialog1.ShowDialog() == DialogResult.OK)
            {
                try
                {
                    textBox_txt_File.Text = openFileDialog1.FileName;
                    string strFileName = Path.GetFileName(openFileDialog1.FileName);
                    // Any name ending with this text, such as "My Whois Servers.txt", also counts
                    // as the server file.
                    if (strFileName.EndsWith("Whois Servers.txt"))
                    {
                        server_file = true;
                    }
                    else
                    {
                        server_file = false;
                    }
                    // Replace stays disabled until a file has been chosen through this dialog.
                    button_Replace_List.Enabled = true;
                }
                catch (Exception ex)
                {
                    MessageBox.Show(ex.Message, "WhoIs");
                }
            }			
		}
		
		void button_Get_Countries_List_Click(object sender, EventArgs e)
		{
			try
			{
				this.Cursor = Cursors.WaitCursor;
				List<string> countries=new List<string>();
				string countries_txt="";
			    if (server_file)
				{
					// Only the dictionary's values are used, and repeated values are added once.
					foreach (KeyValuePair<string, string> kvp in MainForm.country)
					{
						if (!countries.Contains(kvp.Value))
						{
							countries.Add(kvp.Value);
						}
					}
				}
			    else
				{
					// Blank lines are dropped, but duplicates are kept as typed.
					foreach (string txt_line in textBox_Old_Countries.Lines)
					{
						if (txt_line!="")
						{
							countries.Add(txt_line);
						}
					}
				}
				countries.Sort();
				foreach (string country in countries)
				{
					countries_txt+=country+"\r\n";
				}
                textBox_Old_Countries.Text = countries_txt;						
			}
			catch (Exception ex)
			{
				MessageBox.Show(ex.Message, "WhoIs");
				return;
			}
			finally
			{
				this.Cursor = Cursors.Default;
			}
		}

		void button_Replace_List_Click(object sender, EventArgs e)
		{
			if (textBox_txt_File.Text=="")
			{
				return;
			}
            if (textBox_Old_Countries.Text == "")
			{
				return;
			}
		    // Adding a trailing "\r\n" gives both Lines arrays one final empty entry, so three old
		    // and three new names both give length 4 and the counts compare fairly.
		    if (!textBox_Old_Countries.Text.EndsWith("\r\n"))
			{
                textBox_Old_Countries.Text += "\r\n";
			}
		    if (!textBox_New_Countries.Text.EndsWith("\r\n"))
			{
                textBox_New_Countries.Text += "\r\n";
			}
            if (textBox_Old_Countries.Lines.Length != textBox_New_Countries.Lines.Length)
			{
				MessageBox.Show("There are not the same number of items for the 2 lists.", "WhoIs");
				return;
			}
			DialogResult dialogResult = MessageBox.Show("This operation permanently replaces the old names by the new names in the opened file. Do you want to continue this operation?", "WhoIs", MessageBoxButtons.YesNo);
			if (dialogResult==DialogResult.No)
			{
				return;
			}
			try
			{
				this.Cursor = Cursors.WaitCursor;
				string txt_file="";
				string old_item_txt="";
				string new_item_txt="";
				using (StreamReader sr = new StreamReader(textBox_txt_File.Text.Trim()))
				{
					txt_file=sr.ReadToEnd();
                    // Stops one short to skip that trailing empty entry; after the length check
                    // this bound also fits the old list.
                    for (int i = 0; i < textBox_New_Countries.Lines.Length-1; i++)
					{
						if (server_file)
						{
                            old_item_txt = textBox_Old_Countries.Lines[i].Trim();
                            new_item_txt = textBox_New_Countries.Lines[i].Trim();
						}
						else
						{
                            old_item_txt = textBox_Old_Countries.Lines[i];
                            new_item_txt = textBox_New_Countries.Lines[i];
						}
						// String.Replace throws ArgumentException on an empty old value, so blank
						// pairs are skipped.
						if (old_item_txt!="")
						{
							// Replacements run one after another on the growing result, so a later
							// old name can match text an earlier pair inserted, and a short name
							// can hit part of a longer one unless longer names come first.
							txt_file=txt_file.Replace(old_item_txt, new_item_txt);
						}
					}			
				}
				// The reader has already been closed, so the same path can be overwritten with the
				// replaced text.
				using (StreamWriter sw = new StreamWriter(textBox_txt_File.Text.Trim()))
				{
					sw.Write(txt_file);
				}
			}
			catch (Exception ex)
			{
				MessageBox.Show(ex.Message, "WhoIs");
				return;
			}
			finally
			{
				this.Cursor = Cursors.Default;
			}
		}

		void button_List_byLength_Click(object sender, EventArgs e)
		{
			try
			{
				this.Cursor = Cursors.WaitCursor;
				string length="";
				string countries_txt="";
				List<string> countries=new List<string>();
			    if (server_file)
				{
					foreach (KeyValuePair<string, string> kvp in MainForm.country)
					{
						// The value is already a string, so the D3 format adds no padding; for
						// lengths 1 to 900 the prefix is three digits, e.g. a 7-letter name gets
						// "993" and a 12-letter name "988", so an ascending sort puts longer names
						// first and breaks ties alphabetically.
						length = String.Format("{0:D3}", (1000 - kvp.Value.Length).ToString());
						// The prefix depends only on the name, so this removes repeated names.
						if (!countries.Contains(length+kvp.Value))
						{
							countries.Add(length+kvp.Value);
						}                        
					}
				}
			    else
				{
					foreach (string txt_line in textBox_Old_Countries.Lines)
					{
						if (txt_line!="")
						{
							length = String.Format("{0:D3}", (1000 - txt_line.Length).ToString());
							countries.Add(length+txt_line);
						}
					}
				}
				countries.Sort();
				foreach (string country in countries)
				{
					// Strips the three-digit length prefix added above.
					countries_txt+=country.Substring(3)+"\r\n";
				}
                textBox_Old_Countries.Text = countries_txt;						
			}
			catch (Exception ex)
			{
				MessageBox.Show(ex.Message, "WhoIs");
				return;
			}
			finally
			{
				this.Cursor = Cursors.Default;
			}
		}
	}
}
