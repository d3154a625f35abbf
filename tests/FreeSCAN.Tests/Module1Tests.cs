/*
 * Unit tests of Module1's string cleanup, checkbox value normalising, group ID creation and
 * channel insertion order.
 */
using FreeSCAN;
using Xunit;

public class Module1Tests
{
	[Fact]
	public void MakeItKosherKeepsWhatTheScannerTakes()
	{
		string name = "Fire, Dispatch\tMain Channel";
		// The comma and tab are dropped and the result is cut to 16 characters: "Fire DispatchMain
		// Channel" becomes "Fire DispatchMai". Null gives "".
		Assert.Equal("Fire DispatchMai", Module1.MakeItKosher(ref name));
		string empty = null;
		Assert.Equal("", Module1.MakeItKosher(ref empty));
	}

	[Theory]
	[InlineData("True", 1, "True")]
	[InlineData("Checked", 1, "True")]
	[InlineData("1", 1, "True")]
	[InlineData("False", 0, "False")]
	[InlineData("", 0, "False")]
	public void MakeBinaryNormalisesChecks(string input, int expected, string text)
	{
		// The input is passed by ref and rewritten to "True" or "False", along with the 1 or 0
		// that is returned.
		Assert.Equal(expected, Module1.MakeBinary(ref input));
		Assert.Equal(text, input);
	}

	[Fact]
	public void CreateGroupIDGivesDistinctSixteenCharacterIDs()
	{
		string a = Module1.CreateGroupID();
		Assert.Equal(16, a.Length);
		Assert.NotEqual(a, Module1.CreateGroupID());
	}

	[Fact]
	public void InsertChanKeepsEachGroupsChannelsTogether()
	{
		// Channel rows start at 1; ClearAll makes the five inserts fill rows 1 to 5.
		Module1.ClearAll();
		string g1 = "G1", g2 = "G2";
		Module1.ChanInfo[Module1.InsertChan(ref g1, true), 0] = "a";
		Module1.ChanInfo[Module1.InsertChan(ref g2, true), 0] = "x";
		Module1.ChanInfo[Module1.InsertChan(ref g1, true), 0] = "b";
		Module1.ChanInfo[Module1.InsertChanTop(ref g1, true), 0] = "top";
		Module1.ChanInfo[Module1.InsertChanTop(ref g2, false), 0] = "y";
		Assert.Equal(5, Module1.ChanCount());
		string[] order = new string[5];
		for (int i = 1; i <= 5; i++)
			order[i - 1] = Module1.ChanInfo[i, 10] + Module1.ChanInfo[i, 0];
		// InsertChan adds a channel at the end of its group and InsertChanTop at the start, so
		// "top" comes before "a", and "y" before "x".
		Assert.Equal(new[] { "G1top", "G1a", "G1b", "G2y", "G2x" }, order);
		// Row 4 is "y", inserted with false; its field 1 holds "0".
		Assert.Equal("0", Module1.ChanInfo[4, 1]);
		// ChanIndex gives the row of the group's nth channel: G1's third channel is row 3.
		Assert.Equal(3, Module1.ChanIndex("G1", 3));
	}
}
