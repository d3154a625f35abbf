using System.Windows.Forms;

namespace FreeSCAN
{
	internal class frmStats : Form
	{
		public void MakeStats()
		{
		}
	}
}
