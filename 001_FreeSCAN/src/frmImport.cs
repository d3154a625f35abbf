using System.Windows.Forms;

namespace FreeSCAN
{
	internal class frmImport : Form
	{
	}
}
