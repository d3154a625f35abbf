using System.Windows.Forms;

namespace FreeSCAN
{
	internal class frmRadioPref246 : Form
	{
		public void LoadData()
		{
		}
	}
}
