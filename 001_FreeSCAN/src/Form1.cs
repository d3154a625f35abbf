using System.ComponentModel;
using System.IO.Ports;
using System.Windows.Forms;
using Microsoft.VisualBasic.Compatibility.VB6;

namespace FreeSCAN
{
	internal class Form1 : Form
	{
		readonly IContainer components = new Container();
		public SerialPort msc = new SerialPort();
		public RadioButtonArray optWriteMode;

		public Form1()
		{
			optWriteMode = new RadioButtonArray(components);
			for (short i = 0; i <= 1; i++)
				optWriteMode.SetIndex(new RadioButton(), i);
		}

		public void initForm()
		{
		}

		public void LoadList()
		{
		}
	}
}
