using System.Windows.Forms;

namespace FreeSCAN
{
	internal class frmRRTrn : Form
	{
		public void initForm()
		{
		}
	}
}
