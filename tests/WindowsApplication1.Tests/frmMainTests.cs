using System.Drawing;
using System.Linq;
using System.Windows.Forms;
using WindowsApplication1;
using Xunit;

[assembly: CollectionBehavior(DisableTestParallelization = true)]

public class frmMainTests
{
	// Opens frmMain as the program does and picks the named colour from the named list.
	static frmMain Pick(string list, string colour)
	{
		var form = new frmMain();
		form.Show();
		var combo = (ComboBox)form.Controls.Find(list, true)[0];
		combo.SelectedIndex = combo.Items.IndexOf(colour);
		return form;
	}

	static string Text(Form form, string box) => form.Controls.Find(box, true)[0].Text;

	[Fact]
	public void Open_SetsCaptionAndListsOnlyNamedColours()
	{
		using (var form = new frmMain())
		{
			form.Show();
			Assert.Equal("Colour Picker v1.0", form.Text);
			var web = ((ComboBox)form.Controls.Find("cmbWebSafeColours", true)[0]).Items.Cast<string>().ToList();
			var system = ((ComboBox)form.Controls.Find("cmbSystemColours", true)[0]).Items.Cast<string>().ToList();
			Assert.Equal(141, web.Count);
			Assert.Contains("Orange", web);
			Assert.DoesNotContain("R", web);
			Assert.DoesNotContain("IsKnownColor", web);
			Assert.All(web, name => Assert.True(Color.FromName(name).IsKnownColor));
			Assert.Contains("Control", system);
			Assert.All(system, name => Assert.True(Color.FromName(name).IsSystemColor));
		}
	}

	[Fact]
	public void PickWebColour_FillsSampleAndDetails()
	{
		using (var form = Pick("cmbWebSafeColours", "Orange"))
		{
			Assert.Equal(Color.Orange, form.Controls.Find("lblSample", true)[0].ForeColor);
			Assert.Equal(Color.Orange, form.Controls.Find("picSample", true)[0].BackColor);
			Assert.Equal("RGB(255,165,0)", Text(form, "txtRGB"));
			Assert.Equal("FromArgb(255,255,165,0)", Text(form, "txtARGB"));
			Assert.Equal("#FFA500", Text(form, "txtHex"));
			Assert.Equal("Orange", Text(form, "txtKnownColour"));
		}
	}

	[Fact]
	public void PickSystemColour_FillsDetails()
	{
		using (var form = Pick("cmbSystemColours", "Control"))
		{
			var c = SystemColors.Control;
			Assert.Equal($"RGB({c.R},{c.G},{c.B})", Text(form, "txtRGB"));
			Assert.Equal("Control", Text(form, "txtKnownColour"));
		}
	}

	[Fact]
	public void Details_PutAlphaFirstInArgbAndLeaveItOutOfHex()
	{
		using (var form = Pick("cmbWebSafeColours", "Transparent"))
		{
			Assert.Equal("FromArgb(0,255,255,255)", Text(form, "txtARGB"));
			Assert.Equal("#FFFFFF", Text(form, "txtHex"));
		}
	}
}
