using System.Windows.Forms;

namespace SpiderConfig
{
    /// <summary>
    /// Never shown; the parent window that Help.ShowHelp needs.
    /// </summary>
    public class frmHelpDummy : Form
    {
        public frmHelpDummy()
        {
            this.Text = "frmHelpDummy";
        }
    }
}
