/*
 * Exposes the capture groups of one regex match as typed progress values, reading and converting a
 * group each time its property is called instead of storing results.
 */
using System.Text.RegularExpressions;
using Microsoft.VisualBasic.CompilerServices;
using System.Windows.Forms;
using Microsoft.VisualBasic;

namespace FreeSCAN
{
	public class LameProgress
	{
		Match _m;
		public int FrameCurrent {
			// The caller's pattern must supply groups 1 to 9 in this order, and group text that is
			// not a number makes the conversion throw.
			get { return Conversions.ToInteger(_m.Groups[1].Value); }
		}
		public int FrameMax {
			get { return Conversions.ToInteger(_m.Groups[2].Value); }
		}
		public int PercentDone {
			get { return Conversions.ToInteger(_m.Groups[3].Value); }
		}
		public string CPUTime {
			get { return _m.Groups[4].Value; }
		}
		public string CPUEstimate {
			get { return _m.Groups[5].Value; }
		}
		public string REALTime {
			get { return _m.Groups[6].Value; }
		}
		public string REALEstimate {
			get { return _m.Groups[7].Value; }
		}
		public float PlayCPU {
			get { return Conversions.ToSingle(_m.Groups[8].Value); }
		}
		public string ETA {
			get { return _m.Groups[9].Value; }
		}
		public LameProgress(Match m)
		{
			// Nothing is validated here, so a bad match only fails when a property is read.
			this._m = m;
		}
	}
}
