using System;
using System.Drawing;
using System.Globalization;
using System.IO;
using System.IO.Ports;
using System.Linq;
using System.Windows.Forms;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;

namespace FreeSCAN
{
	// The scanner's remote commands over its serial port: "CMD,field,...\r" out, one "CMD,..." line back. The answers
	// "CMD,ERR" and "CMD,NG" (refused outside program mode) and silence are errors. Port and speed come from the settings.
	internal class ScannerLink : IDisposable
	{
		// The fields each record carries, in order: varSite fields of a system, a site, a group; ChanInfo fields of a
		// channel or talkgroup; strTrunkFreq fields of a trunk frequency. A record's name comes first.
		public static readonly int[] SysFields = { 1, 2, 4, 6, 7, 8, 9, 11, 12, 13, 14, 15, 16, 17, 18, 19, 20, 21, 22, 24, 25, 26, 27, 28, 29, 30, 31, 32, 33, 51, 52, 54 };
		public static readonly int[] SiteFields = { 1, 2, 3, 4, 6, 7, 8, 9, 12, 13, 14, 15, 18, 19, 20, 40, 41, 42, 43, 44, 45, 46, 47, 48, 49, 50, 51, 52, 53, 54, 55, 56, 61 };
		public static readonly int[] GroupFields = { 1, 2, 3, 4, 6, 7, 8, 9, 12, 18, 19, 20 };
		public static readonly int[] ChanFields = { 0, 1, 2, 3, 4, 5, 6, 7, 8, 9, 11, 12, 13, 14, 15, 16, 17, 18, 19 };
		public static readonly int[] FreqFields = { 0, 1, 3, 4, 5 };
		public static readonly string[] TypeCodes = { "", "CNV", "MOT", "EDC", "LTR", "P25S", "EDS", "MOT1" };
		public static readonly string[] Speeds = { "4800", "9600", "19200", "38400", "57600", "115200" };
		public readonly SerialPort Port;

		public ScannerLink(SerialPort port)
		{
			Port = port ?? new SerialPort();
			string name = Interaction.GetSetting("FreeSCAN", "Settings", "ComPort", SerialPort.GetPortNames().FirstOrDefault() ?? "");
			try
			{
				Port.PortName = name;
				Port.BaudRate = (int)Conversion.Val(Interaction.GetSetting("FreeSCAN", "Settings", "BaudRate", "115200"));
				Port.NewLine = "\r";
				Port.ReadTimeout = 3000;
				Port.WriteTimeout = 3000;
				Port.Open();
			}
			catch (Exception ex)
			{
				throw new IOException("Could not open the scanner's port '" + name + "': " + ex.Message, ex);
			}
		}

		public string[] Send(params string[] fields)
		{
			Port.DiscardInBuffer();
			Port.Write(string.Join(",", fields.Select(f => Strings.Replace(Strings.Replace(f ?? "", ",", " "), "\r", ""))) + "\r");
			string[] reply;
			try
			{
				reply = Strings.Split(Port.ReadLine().Trim('\n'), ",");
			}
			catch (TimeoutException)
			{
				throw new IOException("The scanner did not answer " + fields[0] + ".");
			}
			if (reply[0] != fields[0] || reply.Length < 2 || reply[1] == "ERR" || reply[1] == "NG")
				throw new IOException("The scanner refused " + fields[0] + (reply.Length > 1 ? " (" + reply[1] + ")." : "."));
			return reply;
		}

		// The command "CMD,index" followed by a record's fields from an array row.
		public static string[] Fields(string strCmd, string strIndex, int[] fields, Func<int, string> value)
		{
			return new[] { strCmd, strIndex }.Concat(fields.Select(value)).ToArray();
		}

		// "154.4300" <-> "01544300" (the scanner counts in 100 Hz).
		public static string ToScanFreq(string strFreq) => Math.Round(Conversion.Val(strFreq) * 10000.0).ToString("00000000");
		public static string FromScanFreq(string strFreq) => (Conversion.Val(strFreq) / 10000.0).ToString("0.0000", CultureInfo.InvariantCulture);

		public void Dispose()
		{
			if (Port.IsOpen)
				Port.Close();
		}

		// The port and speed choosers of the comms windows; a choice is kept in the settings.
		public static Panel PortBar()
		{
			Panel bar = new Panel { Dock = DockStyle.Top, Height = 32 };
			ComboBox cmbPort = new ComboBox { Bounds = new Rectangle(50, 5, 170, 21) };
			ComboBox cmbBaud = new ComboBox { Bounds = new Rectangle(280, 5, 80, 21), DropDownStyle = ComboBoxStyle.DropDownList };
			cmbPort.Items.AddRange(SerialPort.GetPortNames());
			cmbPort.Text = Interaction.GetSetting("FreeSCAN", "Settings", "ComPort", SerialPort.GetPortNames().FirstOrDefault() ?? "");
			cmbBaud.Items.AddRange(Speeds);
			cmbBaud.SelectedItem = Interaction.GetSetting("FreeSCAN", "Settings", "BaudRate", "115200");
			cmbPort.TextChanged += (s, e) => Interaction.SaveSetting("FreeSCAN", "Settings", "ComPort", cmbPort.Text);
			cmbBaud.SelectedIndexChanged += (s, e) => Interaction.SaveSetting("FreeSCAN", "Settings", "BaudRate", Conversions.ToString(cmbBaud.SelectedItem));
			bar.Controls.AddRange(new Control[] { new Label { Text = "Port", Bounds = new Rectangle(8, 8, 40, 20) }, cmbPort, new Label { Text = "Speed", Bounds = new Rectangle(230, 8, 48, 20) }, cmbBaud });
			return bar;
		}
	}
}
