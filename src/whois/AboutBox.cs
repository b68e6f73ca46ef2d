using System.Reflection;
using System.Windows.Forms;

namespace whois
{
    /// <summary>
    /// The About dialog: the program's name and version, read from its assembly.
    /// </summary>
    public partial class AboutBox : Form
    {
        public AboutBox()
        {
            InitializeComponent();

            AssemblyName name = Assembly.GetExecutingAssembly().GetName();
            this.Text = "About " + name.Name;
            lblProduct.Text = name.Name;
            lblVersion.Text = "Version " + name.Version;
        }
    }
}
