using System.Windows.Forms;

namespace FreeSCAN
{
	internal class frmRRCon : Form
	{
		public void initForm()
		{
		}
	}
}
