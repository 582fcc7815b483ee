/*
 * These tests open frmMain, find its controls by name, and check the detail boxes after a colour
 * is chosen from one of its two lists. A real pointer press from xdotool drives the screen-pick
 * test, and Pump hands control to the form while events and ticks are handled. The assembly
 * attribute makes xUnit run these tests one at a time.
 */
using System;
using System.Diagnostics;
using System.Drawing;
using System.Linq;
using System.Threading;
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
		Choose(form, list, colour);
		return form;
	}

	static void Choose(Form form, string list, string colour)
	{
		// Find searches nested controls too, so controls inside group boxes are found; [0] throws
		// if no control has that name.
		var combo = (ComboBox)form.Controls.Find(list, true)[0];
		// IndexOf gives -1 for a missing name, and an index of -1 clears the selection.
		combo.SelectedIndex = combo.Items.IndexOf(colour);
	}

	static string Text(Form form, string box) => form.Controls.Find(box, true)[0].Text;

	// Lets the form handle its messages and timer ticks for the given time.
	static void Pump(int ms)
	{
		// Calls DoEvents, then sleeps 10 ms, until the deadline passes; Pump(300) gives about 30
		// passes.
		for (var end = DateTime.Now.AddMilliseconds(ms); DateTime.Now < end; Thread.Sleep(10))
			Application.DoEvents();
	}

	// Presses and releases the left mouse button at a screen point, as a user does.
	static void Press(Point at)
	{
		// The first command moves the pointer and holds button 1 down, and the second releases it;
		// the pump after each lets the form handle that event.
		foreach (var args in new[] { $"mousemove {at.X} {at.Y} mousedown 1", "mouseup 1" })
		{
			// WaitForExit makes each command finish before the pump starts.
			Process.Start(new ProcessStartInfo("xdotool", args) { UseShellExecute = false }).WaitForExit();
			Pump(300);
		}
	}

	[Fact]
	public void Open_SetsCaptionAndListsOnlyNamedColours()
	{
		using (var form = new frmMain())
		{
			form.Show();
			Assert.Equal("Colour Picker v1.0", form.Text);
			var web = ((ComboBox)form.Controls.Find("cmbWebSafeColours", true)[0]).Items.Cast<string>().ToList();
			var system = ((ComboBox)form.Controls.Find("cmbSystemColours", true)[0]).Items.Cast<string>().ToList();
			// One entry per named colour.
			Assert.Equal(141, web.Count);
			Assert.Contains("Orange", web);
			// Rules out non-colour Color members such as R and IsKnownColor being listed.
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
			// Orange is red 255, green 165, blue 0, which gives FFA500 in hex.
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
			// Transparent has alpha 0 over white, so the alpha leads the argument list and the hex
			// keeps only RGB.
			Assert.Equal("FromArgb(0,255,255,255)", Text(form, "txtARGB"));
			Assert.Equal("#FFFFFF", Text(form, "txtHex"));
		}
	}

	[Fact]
	public void PickFromScreen_TakesThePixelUnderOnePressThenStops()
	{
		using (var form = new frmMain())
		{
			form.Show();
			// Lets the form finish showing and painting before anything is read from the screen.
			Pump(300);
			((Button)form.Controls.Find("btnScreenPick", true)[0]).PerformClick();
			// A bare spot of the form, between its two group boxes.
			var spot = form.PointToScreen(new Point(230, 100));
			Press(spot);
			// The spot is bare form, so its pixel should match the form's back colour.
			var c = form.BackColor;
			Assert.Equal($"RGB({c.R},{c.G},{c.B})", Text(form, "txtRGB"));
			Assert.False(form.TopMost);
			// A colour picked after the pick is not overwritten by a later press.
			Choose(form, "cmbWebSafeColours", "Orange");
			Press(spot);
			Assert.Equal("Orange", Text(form, "txtKnownColour"));
		}
	}
}
