/*
 * Dialog code for picking a video config file: Browse copies an OpenFileDialog choice, limited to
 * *.con, into the text box, and OK copies the box into strVideoConfFilePath, which keeps its
 * earlier value (empty at first) after Cancel.
 */
using System;
using System.Windows.Forms;

namespace Blob
{
    /// <summary>
    /// Chooses the camera's config file (*.con); strVideoConfFilePath holds the path after OK.
    /// </summary>
    public partial class frmSelectvideoConfFile : Form
    {
        public string strVideoConfFilePath = "";

        public frmSelectvideoConfFile()
        {
            InitializeComponent();
        }

        private void btnBrowse_Click(object sender, EventArgs e)
        {
            openFileDialog1.Filter = "video config file(*.con)|*.con";
            if (openFileDialog1.ShowDialog() == DialogResult.OK)
            {
                txtVideoConfFilePath.Text = openFileDialog1.FileName;
            }
        }

        private void btnOK_Click(object sender, EventArgs e)
        {
            strVideoConfFilePath = txtVideoConfFilePath.Text;
        }
    }
}
