using System.Windows.Forms;

namespace FreeSCAN
{
	internal class frmCommsDownload : Form
	{
	}
}
