/*
 * Windows form whose constructor only builds the controls declared in its designer partial.
 */
using System.Windows.Forms;

namespace ProSteelTools
{
    public partial class PST_059_ExportExcel : Form
    {
        public PST_059_ExportExcel()
        {
            InitializeComponent();
        }
    }
}
