using System.Windows.Forms;

namespace FreeSCAN.My
{
	// The default instance of each form, made anew once the old one is disposed.
	internal static class MyProject
	{
		public static readonly MyForms Forms = new MyForms();

		internal sealed class MyForms
		{
			frmSystemEditor m_frmSystemEditor;
			frmSplash m_frmSplash;
			frmJust m_frmJust;
			frmImport m_frmImport;
			frmRRCon m_frmRRCon;
			frmRRTrn m_frmRRTrn;
			frmStats m_frmStats;
			frmLockout m_frmLockout;
			frmCommsDownload m_frmCommsDownload;
			frmRadioPref246 m_frmRadioPref246;
			frmCommsUpload m_frmCommsUpload;

			static T Get<T>(ref T instance) where T : Form, new()
			{
				if (instance == null || instance.IsDisposed)
					instance = new T();
				return instance;
			}

			public frmSystemEditor frmSystemEditor { get => Get(ref m_frmSystemEditor); set => m_frmSystemEditor = value; }
			public frmSplash frmSplash { get => Get(ref m_frmSplash); set => m_frmSplash = value; }
			public frmJust frmJust { get => Get(ref m_frmJust); set => m_frmJust = value; }
			public frmImport frmImport { get => Get(ref m_frmImport); set => m_frmImport = value; }
			public frmRRCon frmRRCon { get => Get(ref m_frmRRCon); set => m_frmRRCon = value; }
			public frmRRTrn frmRRTrn { get => Get(ref m_frmRRTrn); set => m_frmRRTrn = value; }
			public frmStats frmStats { get => Get(ref m_frmStats); set => m_frmStats = value; }
			public frmLockout frmLockout { get => Get(ref m_frmLockout); set => m_frmLockout = value; }
			public frmCommsDownload frmCommsDownload { get => Get(ref m_frmCommsDownload); set => m_frmCommsDownload = value; }
			public frmRadioPref246 frmRadioPref246 { get => Get(ref m_frmRadioPref246); set => m_frmRadioPref246 = value; }
			public frmCommsUpload frmCommsUpload { get => Get(ref m_frmCommsUpload); set => m_frmCommsUpload = value; }
		}
	}
}
