using System.Windows.Forms;

namespace Blob
{
    /// <summary>
    /// The licence dialog that frmMain_Load shows first: accepting returns OK, declining Cancel.
    /// </summary>
    public partial class frmLicense : Form
    {
        public frmLicense()
        {
            InitializeComponent();
        }
    }
}
