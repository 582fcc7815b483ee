/*
 * A colour picker form that shows a chosen colour as sample text, a swatch, and RGB, ARGB, hex and
 * known-colour text. On load it fills two owner-drawn combo boxes with Color-typed property names
 * found by reflection on Color and SystemColors. Combo selections, the colour dialog and screen
 * picking all pass a Color to FillColourDetails. Screen picking raises the form to TopMost and
 * starts a 50 ms timer that polls the global mouse state; _ScreenPicked links the sampling ticks
 * to the tick that ends the pick. The control properties' setters attach the event handlers when
 * InitializeComponent assigns each control.
 */
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.Runtime.CompilerServices;
using System.Windows.Forms;
using Microsoft.VisualBasic.CompilerServices;
using Microsoft.VisualBasic;

namespace WindowsApplication1
{
	[DesignerGenerated()]
	public class frmMain : Form
	{
		/// <summary>
		/// Owns the timer, which is created with this container, so disposing the container in
		/// Dispose disposes the timer too.
		/// </summary>
		private System.ComponentModel.IContainer components;
		private ComboBox _cmbWebSafeColours;
		private ComboBox _cmbSystemColours;
		private Button _btnColourDialogue;
		private Button _btnScreenPick;
		private Timer _Timer1;
		/// <summary>
		/// Set once a screen pick has sampled a pixel, so the release that follows ends the pick.
		/// </summary>
		private bool _ScreenPicked;

		/// <summary>
		/// Becomes the window caption only after both combo lists load without error.
		/// </summary>
		public const string strVersionNumber = "Colour Picker v1.0";
		/// <summary>
		/// Load is attached here; the remaining handlers are attached by the property setters as
		/// InitializeComponent assigns each control.
		/// </summary>
		public frmMain()
		{
			Load += frmMain_Load;
			InitializeComponent();
		}
		// Overrides dispose to clean up the component list.
		[System.Diagnostics.DebuggerNonUserCode()]
		protected override void Dispose(bool disposing)
		{
			// The finally makes the base form dispose even if disposing the container throws.
			try
			{
				if (disposing && components != null)
				{
					components.Dispose();
				}
			}
			finally
			{
				base.Dispose(disposing);
			}
		}
		// NOTE: The following procedure is required by the Windows Form Designer
		// It can be modified using the Windows Form Designer.  
		// Do not modify it using the code editor.
		[System.Diagnostics.DebuggerStepThrough()]
		private void InitializeComponent()
		{
            this.components = new System.ComponentModel.Container();
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(frmMain));
            this.gbSample = new System.Windows.Forms.GroupBox();
            this.picSample = new System.Windows.Forms.PictureBox();
            this.lblSample = new System.Windows.Forms.Label();
            this.gbPresetColours = new System.Windows.Forms.GroupBox();
            this.btnScreenPick = new System.Windows.Forms.Button();
            this.btnColourDialogue = new System.Windows.Forms.Button();
            this.lblSystemColours = new System.Windows.Forms.Label();
            this.lblWebSafeColours = new System.Windows.Forms.Label();
            this.cmbSystemColours = new System.Windows.Forms.ComboBox();
            this.cmbWebSafeColours = new System.Windows.Forms.ComboBox();
            this.GroupBox1 = new System.Windows.Forms.GroupBox();
            this.lblARGB = new System.Windows.Forms.Label();
            this.txtARGB = new System.Windows.Forms.TextBox();
            this.lblKnownColour = new System.Windows.Forms.Label();
            this.txtKnownColour = new System.Windows.Forms.TextBox();
            this.lblHex = new System.Windows.Forms.Label();
            this.txtHex = new System.Windows.Forms.TextBox();
            this.lblRGB = new System.Windows.Forms.Label();
            this.txtRGB = new System.Windows.Forms.TextBox();
            this.ColorDialog1 = new System.Windows.Forms.ColorDialog();
            this.Timer1 = new System.Windows.Forms.Timer(this.components);
            this.gbSample.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.picSample)).BeginInit();
            this.gbPresetColours.SuspendLayout();
            this.GroupBox1.SuspendLayout();
            this.SuspendLayout();
            // 
            // gbSample
            // 
            this.gbSample.Controls.Add(this.picSample);
            this.gbSample.Controls.Add(this.lblSample);
            this.gbSample.Location = new System.Drawing.Point(236, 12);
            this.gbSample.Name = "gbSample";
            this.gbSample.Size = new System.Drawing.Size(228, 60);
            this.gbSample.TabIndex = 12;
            this.gbSample.TabStop = false;
            this.gbSample.Text = "Sample";
            // 
            // picSample
            // 
            this.picSample.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.picSample.Location = new System.Drawing.Point(147, 19);
            this.picSample.Name = "picSample";
            this.picSample.Size = new System.Drawing.Size(59, 25);
            this.picSample.TabIndex = 10;
            this.picSample.TabStop = false;
            // 
            // lblSample
            // 
            this.lblSample.AutoSize = true;
            this.lblSample.Font = new System.Drawing.Font("Microsoft Sans Serif", 14.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.lblSample.Location = new System.Drawing.Point(18, 21);
            this.lblSample.Name = "lblSample";
            this.lblSample.Size = new System.Drawing.Size(116, 24);
            this.lblSample.TabIndex = 9;
            this.lblSample.Text = "Sample Text";
            // 
            // gbPresetColours
            // 
            this.gbPresetColours.Controls.Add(this.btnScreenPick);
            this.gbPresetColours.Controls.Add(this.btnColourDialogue);
            this.gbPresetColours.Controls.Add(this.lblSystemColours);
            this.gbPresetColours.Controls.Add(this.lblWebSafeColours);
            this.gbPresetColours.Controls.Add(this.cmbSystemColours);
            this.gbPresetColours.Controls.Add(this.cmbWebSafeColours);
            this.gbPresetColours.Location = new System.Drawing.Point(12, 12);
            this.gbPresetColours.Name = "gbPresetColours";
            this.gbPresetColours.Size = new System.Drawing.Size(213, 212);
            this.gbPresetColours.TabIndex = 13;
            this.gbPresetColours.TabStop = false;
            this.gbPresetColours.Text = "Preset Colours";
            // 
            // btnScreenPick
            // 
            this.btnScreenPick.Location = new System.Drawing.Point(6, 131);
            this.btnScreenPick.Name = "btnScreenPick";
            this.btnScreenPick.Size = new System.Drawing.Size(195, 22);
            this.btnScreenPick.TabIndex = 2;
            this.btnScreenPick.Text = "Pick From Screen...";
            this.btnScreenPick.UseVisualStyleBackColor = true;
            // 
            // btnColourDialogue
            // 
            this.btnColourDialogue.Location = new System.Drawing.Point(6, 169);
            this.btnColourDialogue.Name = "btnColourDialogue";
            this.btnColourDialogue.Size = new System.Drawing.Size(195, 22);
            this.btnColourDialogue.TabIndex = 3;
            this.btnColourDialogue.Text = "Colour Dialogue";
            this.btnColourDialogue.UseVisualStyleBackColor = true;
            // 
            // lblSystemColours
            // 
            this.lblSystemColours.AutoSize = true;
            this.lblSystemColours.ForeColor = System.Drawing.Color.Blue;
            this.lblSystemColours.Location = new System.Drawing.Point(8, 72);
            this.lblSystemColours.Name = "lblSystemColours";
            this.lblSystemColours.Size = new System.Drawing.Size(88, 13);
            this.lblSystemColours.TabIndex = 3;
            this.lblSystemColours.Text = "System Colours...";
            // 
            // lblWebSafeColours
            // 
            this.lblWebSafeColours.AutoSize = true;
            this.lblWebSafeColours.ForeColor = System.Drawing.Color.Blue;
            this.lblWebSafeColours.Location = new System.Drawing.Point(8, 23);
            this.lblWebSafeColours.Name = "lblWebSafeColours";
            this.lblWebSafeColours.Size = new System.Drawing.Size(118, 13);
            this.lblWebSafeColours.TabIndex = 2;
            this.lblWebSafeColours.Text = "Website Safe Colours...";
            // 
            // cmbSystemColours
            // 
            this.cmbSystemColours.FormattingEnabled = true;
            this.cmbSystemColours.Location = new System.Drawing.Point(6, 87);
            this.cmbSystemColours.Name = "cmbSystemColours";
            this.cmbSystemColours.Size = new System.Drawing.Size(196, 21);
            this.cmbSystemColours.TabIndex = 1;
            // 
            // cmbWebSafeColours
            // 
            this.cmbWebSafeColours.FormattingEnabled = true;
            this.cmbWebSafeColours.Location = new System.Drawing.Point(6, 38);
            this.cmbWebSafeColours.Name = "cmbWebSafeColours";
            this.cmbWebSafeColours.Size = new System.Drawing.Size(196, 21);
            this.cmbWebSafeColours.TabIndex = 0;
            // 
            // GroupBox1
            // 
            this.GroupBox1.Controls.Add(this.lblARGB);
            this.GroupBox1.Controls.Add(this.txtARGB);
            this.GroupBox1.Controls.Add(this.lblKnownColour);
            this.GroupBox1.Controls.Add(this.txtKnownColour);
            this.GroupBox1.Controls.Add(this.lblHex);
            this.GroupBox1.Controls.Add(this.txtHex);
            this.GroupBox1.Controls.Add(this.lblRGB);
            this.GroupBox1.Controls.Add(this.txtRGB);
            this.GroupBox1.Location = new System.Drawing.Point(236, 78);
            this.GroupBox1.Name = "GroupBox1";
            this.GroupBox1.Size = new System.Drawing.Size(228, 146);
            this.GroupBox1.TabIndex = 14;
            this.GroupBox1.TabStop = false;
            this.GroupBox1.Text = "Colour Details...";
            // 
            // lblARGB
            // 
            this.lblARGB.AutoSize = true;
            this.lblARGB.ForeColor = System.Drawing.Color.Blue;
            this.lblARGB.Location = new System.Drawing.Point(15, 63);
            this.lblARGB.Name = "lblARGB";
            this.lblARGB.Size = new System.Drawing.Size(37, 13);
            this.lblARGB.TabIndex = 7;
            this.lblARGB.Text = "ARGB";
            // 
            // txtARGB
            // 
            this.txtARGB.Location = new System.Drawing.Point(61, 60);
            this.txtARGB.Name = "txtARGB";
            this.txtARGB.Size = new System.Drawing.Size(146, 20);
            this.txtARGB.TabIndex = 6;
            this.txtARGB.TabStop = false;
            // 
            // lblKnownColour
            // 
            this.lblKnownColour.AutoSize = true;
            this.lblKnownColour.ForeColor = System.Drawing.Color.Blue;
            this.lblKnownColour.Location = new System.Drawing.Point(15, 115);
            this.lblKnownColour.Name = "lblKnownColour";
            this.lblKnownColour.Size = new System.Drawing.Size(40, 13);
            this.lblKnownColour.TabIndex = 5;
            this.lblKnownColour.Text = "Known";
            // 
            // txtKnownColour
            // 
            this.txtKnownColour.Location = new System.Drawing.Point(61, 112);
            this.txtKnownColour.Name = "txtKnownColour";
            this.txtKnownColour.Size = new System.Drawing.Size(146, 20);
            this.txtKnownColour.TabIndex = 4;
            this.txtKnownColour.TabStop = false;
            // 
            // lblHex
            // 
            this.lblHex.AutoSize = true;
            this.lblHex.ForeColor = System.Drawing.Color.Blue;
            this.lblHex.Location = new System.Drawing.Point(15, 89);
            this.lblHex.Name = "lblHex";
            this.lblHex.Size = new System.Drawing.Size(26, 13);
            this.lblHex.TabIndex = 3;
            this.lblHex.Text = "Hex";
            // 
            // txtHex
            // 
            this.txtHex.Location = new System.Drawing.Point(61, 86);
            this.txtHex.Name = "txtHex";
            this.txtHex.Size = new System.Drawing.Size(146, 20);
            this.txtHex.TabIndex = 2;
            this.txtHex.TabStop = false;
            // 
            // lblRGB
            // 
            this.lblRGB.AutoSize = true;
            this.lblRGB.ForeColor = System.Drawing.Color.Blue;
            this.lblRGB.Location = new System.Drawing.Point(15, 36);
            this.lblRGB.Name = "lblRGB";
            this.lblRGB.Size = new System.Drawing.Size(30, 13);
            this.lblRGB.TabIndex = 1;
            this.lblRGB.Text = "RGB";
            // 
            // txtRGB
            // 
            this.txtRGB.Location = new System.Drawing.Point(61, 33);
            this.txtRGB.Name = "txtRGB";
            this.txtRGB.Size = new System.Drawing.Size(146, 20);
            this.txtRGB.TabIndex = 0;
            this.txtRGB.TabStop = false;
            // 
            // frmMain
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.ClientSize = new System.Drawing.Size(471, 232);
            this.Controls.Add(this.GroupBox1);
            this.Controls.Add(this.gbPresetColours);
            this.Controls.Add(this.gbSample);
            this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle;
            this.Icon = ((System.Drawing.Icon)(resources.GetObject("$this.Icon")));
            this.MaximizeBox = false;
            this.Name = "frmMain";
            this.Text = "...";
            this.gbSample.ResumeLayout(false);
            this.gbSample.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.picSample)).EndInit();
            this.gbPresetColours.ResumeLayout(false);
            this.gbPresetColours.PerformLayout();
            this.GroupBox1.ResumeLayout(false);
            this.GroupBox1.PerformLayout();
            this.ResumeLayout(false);

		}
		internal virtual GroupBox gbSample { get; set; }
		internal virtual Label lblSample { get; set; }
		internal virtual GroupBox gbPresetColours { get; set; }
		/// <summary>
		/// Detaching the handlers from the old combo before attaching them to the new one keeps a
		/// replaced control from still calling into this form; the Synchronized attribute locks the
		/// setter on this instance.
		/// </summary>
		internal virtual ComboBox cmbWebSafeColours {
			get { return _cmbWebSafeColours; }
			[MethodImpl(MethodImplOptions.Synchronized)]
			set {
				if (_cmbWebSafeColours != null)
				{
					_cmbWebSafeColours.SelectedIndexChanged -= cmbWebSafeColours_SelectedIndexChanged;
					_cmbWebSafeColours.DrawItem -= cmbWebSafeColours_DrawItem;
				}
				_cmbWebSafeColours = value;
				if (_cmbWebSafeColours != null)
				{
					_cmbWebSafeColours.SelectedIndexChanged += cmbWebSafeColours_SelectedIndexChanged;
					_cmbWebSafeColours.DrawItem += cmbWebSafeColours_DrawItem;
				}
			}
		}
		internal virtual ComboBox cmbSystemColours {
			get { return _cmbSystemColours; }
			[MethodImpl(MethodImplOptions.Synchronized)]
			set {
				if (_cmbSystemColours != null)
				{
					_cmbSystemColours.DrawItem -= cmbSystemColours_DrawItem;
					_cmbSystemColours.SelectedIndexChanged -= cmbSystemColours_SelectedIndexChanged;
				}
				_cmbSystemColours = value;
				if (_cmbSystemColours != null)
				{
					_cmbSystemColours.DrawItem += cmbSystemColours_DrawItem;
					_cmbSystemColours.SelectedIndexChanged += cmbSystemColours_SelectedIndexChanged;
				}
			}
		}
		internal virtual Label lblSystemColours { get; set; }
		internal virtual Label lblWebSafeColours { get; set; }
		internal virtual GroupBox GroupBox1 { get; set; }
		internal virtual Label lblKnownColour { get; set; }
		internal virtual TextBox txtKnownColour { get; set; }
		internal virtual Label lblHex { get; set; }
		internal virtual TextBox txtHex { get; set; }
		internal virtual Label lblRGB { get; set; }
		internal virtual TextBox txtRGB { get; set; }
		internal virtual Label lblARGB { get; set; }
		internal virtual TextBox txtARGB { get; set; }
		internal virtual Button btnColourDialogue {
			get { return _btnColourDialogue; }
			[MethodImpl(MethodImplOptions.Synchronized)]
			set {
				if (_btnColourDialogue != null)
					_btnColourDialogue.Click -= btnColourDialogue_Click;
				_btnColourDialogue = value;
				if (_btnColourDialogue != null)
					_btnColourDialogue.Click += btnColourDialogue_Click;
			}
		}
		internal virtual ColorDialog ColorDialog1 { get; set; }
		internal virtual PictureBox picSample { get; set; }
		internal virtual Button btnScreenPick {
			get { return _btnScreenPick; }
			[MethodImpl(MethodImplOptions.Synchronized)]
			set {
				if (_btnScreenPick != null)
					_btnScreenPick.Click -= btnScreenPick_Click;
				_btnScreenPick = value;
				if (_btnScreenPick != null)
					_btnScreenPick.Click += btnScreenPick_Click;
			}
		}
		internal virtual Timer Timer1 {
			get { return _Timer1; }
			[MethodImpl(MethodImplOptions.Synchronized)]
			set {
				if (_Timer1 != null)
					_Timer1.Tick -= Timer1_Tick;
				_Timer1 = value;
				if (_Timer1 != null)
					_Timer1.Tick += Timer1_Tick;
			}
		}

		private void LoadWebColours()
		{
			// Add Styling To The Combobox
			cmbWebSafeColours.DrawMode = DrawMode.OwnerDrawFixed;
			// With OwnerDrawFixed every row is 20 px high, which the draw handler uses to size
			// each swatch: an outline 15 px high and a fill 14 px high.
			cmbWebSafeColours.ItemHeight = 20;
			// Load Up The Web Safe Colours
			Type ColorType = typeof(Color);
			// Reflection returns properties of every type, so the check keeps only those typed
			// Color and skips byte channels such as R; only names go into the list, and the
			// handlers turn them back into colours with Color.FromName.
			foreach (System.Reflection.PropertyInfo pi in ColorType.GetProperties())
			{
				if (pi.PropertyType == typeof(Color))
					cmbWebSafeColours.Items.Add(pi.Name);
			}
		}

		private void LoadSystemColours()
		{
			// Add Styling To The Combobox
			cmbSystemColours.DrawMode = DrawMode.OwnerDrawFixed;
			cmbSystemColours.ItemHeight = 20;
			// Load The System Colours
			Type SysColor = typeof(SystemColors);
			// SystemColors is read the same way, so this list also holds names only.
			foreach (System.Reflection.PropertyInfo pi in SysColor.GetProperties())
			{
				if (pi.PropertyType == typeof(Color))
					cmbSystemColours.Items.Add(pi.Name);
			}
		}

		private void cmbWebSafeColours_DrawItem(object sender, DrawItemEventArgs e)
		{
			// Check That Is Within The List Range
			if (e.Index == -1)
				return;

			// Create A Brush
			Brush strokeColor = new SolidBrush(Color.FromName(cmbWebSafeColours.Items[e.Index].ToString()));

			// Stroke The Image
			e.Graphics.DrawRectangle(Pens.Black, e.Bounds.Left + 2, e.Bounds.Top + 2, 30, e.Bounds.Height - 5);
			// The fill starts one pixel inside the outline: the outline spans Left+2 to Left+32,
			// the 29 px fill covers Left+3 to Left+31, and the text starts at x 35 to the right of
			// it.
			e.Graphics.FillRectangle(strokeColor, e.Bounds.Left + 3, e.Bounds.Top + 3, 29, e.Bounds.Height - 6);
			// A new brush is created for each drawn item, so it is disposed right after filling.
			strokeColor.Dispose();
			e.Graphics.DrawString(cmbWebSafeColours.Items[e.Index].ToString(), cmbWebSafeColours.Font, Brushes.Black, 35, e.Bounds.Top + 2);
		}

		private void cmbSystemColours_DrawItem(object sender, DrawItemEventArgs e)
		{
			// Check That Is Within The List Range
			if (e.Index == -1)
				return;

			// Create A Brush
			Brush strokeColor = new SolidBrush(Color.FromName(cmbSystemColours.Items[e.Index].ToString()));

			// Stroke The Image
			e.Graphics.DrawRectangle(Pens.Black, e.Bounds.Left + 2, e.Bounds.Top + 2, 30, e.Bounds.Height - 5);
			e.Graphics.FillRectangle(strokeColor, e.Bounds.Left + 3, e.Bounds.Top + 3, 29, e.Bounds.Height - 6);
			strokeColor.Dispose();
			e.Graphics.DrawString(cmbSystemColours.Items[e.Index].ToString(), cmbSystemColours.Font, Brushes.Black, 35, e.Bounds.Top + 2);
		}

		private void frmMain_Load(System.Object sender, System.EventArgs e)
		{
			// The ProjectData calls keep the VB error state in step, so Conversion.ErrorToString
			// in the catch reports this exception, and the state is cleared again after the
			// message box.
			ProjectData.ClearProjectError();
			try
			{
				// Call Routine Procedures
				LoadWebColours();
				LoadSystemColours();
				// Write Window Caption
				this.Text = strVersionNumber;
			}
			catch (System.Exception ex)
			{
				ProjectData.SetProjectError(ex);
				// Error
				Interaction.MsgBox("Error Initialising Form...\r\rError :" + Conversion.ErrorToString(), MsgBoxStyle.Critical, "Error");
				ProjectData.ClearProjectError();
			}

		}

		/// <summary>
		/// Sets only the sample text colour, and none of the swatch or detail boxes that
		/// FillColourDetails writes.
		/// </summary>
		private void cmbColors_SelectedIndexChanged(System.Object sender, System.EventArgs e)
		{
			ComboBox cb = (ComboBox)sender;
			lblSample.ForeColor = Color.FromName(Conversions.ToString(cb.Items[cb.SelectedIndex]));
		}

		private void cmbWebColor_SelectedIndexChanged(System.Object sender, System.EventArgs e)
		{
			ComboBox cb = (ComboBox)sender;
			lblSample.ForeColor = Color.FromName(Conversions.ToString(cb.Items[cb.SelectedIndex]));
		}

		/// <summary>
		/// The stored name is turned back into a colour; for example "Red" gives 255,0,0, which
		/// then fills every detail box.
		/// </summary>
		private void cmbWebSafeColours_SelectedIndexChanged(object sender, System.EventArgs e)
		{
			ComboBox cb = (ComboBox)sender;

			// Color The Sample
			FillColourDetails(Color.FromName(Conversions.ToString(cb.Items[cb.SelectedIndex])));
		}

		private void cmbSystemColours_SelectedIndexChanged(System.Object sender, System.EventArgs e)
		{
			ComboBox cb = (ComboBox)sender;

			// Color The Sample
			FillColourDetails(Color.FromName(Conversions.ToString(cb.Items[cb.SelectedIndex])));
		}

		/// <summary>
		/// Returns true once every field is written and false after showing the error box; the
		/// handlers here ignore the result.
		/// </summary>
		private bool FillColourDetails(Color SelectedColour)
		{
			ProjectData.ClearProjectError();
			try
			{
				// Set The Sample Colours
				lblSample.ForeColor = SelectedColour;
				picSample.BackColor = SelectedColour;

				// Fill The Colour Details
				txtRGB.Text = "RGB(" + SelectedColour.R + "," + SelectedColour.G + "," + SelectedColour.B + ")";
				txtARGB.Text = "FromArgb(" + SelectedColour.A + "," + SelectedColour.R + "," + SelectedColour.G + "," + SelectedColour.B + ")";
				// Alpha is left out of the hex value: red (255,255,0,0) gives RGB(255,0,0),
				// FromArgb(255,255,0,0) and #FF0000.
				string strHexValue = string.Format("#{0:X2}{1:X2}{2:X2}", SelectedColour.R, SelectedColour.G, SelectedColour.B);
				txtHex.Text = strHexValue;

				// ToKnownColor gives 0 for a colour that is not a known colour, and 0 is not a
				// named KnownColor value, so it prints as "0". Colours from a screen pick or the
				// dialog's custom area come from ARGB values, so even pure red from the screen
				// shows the placeholder instead of "Red".
				if (SelectedColour.ToKnownColor().ToString() != "0")
					txtKnownColour.Text = SelectedColour.ToKnownColor().ToString();
				else
					txtKnownColour.Text = "\x2571";

				return true;
			}
			catch (System.Exception ex)
			{
				ProjectData.SetProjectError(ex);
				// Error
				Interaction.MsgBox("Error Initialising Form...\r\rError :" + Conversion.ErrorToString(), MsgBoxStyle.Critical, "Error");
				ProjectData.ClearProjectError();
				return false;
			}

		}

		private void btnColourDialogue_Click(object sender, System.EventArgs e)
		{
			// Show The Color Dialog
			ColorDialog1.AllowFullOpen = true;
			// Only OK updates the details; cancelling leaves the previous colour shown.
			if (ColorDialog1.ShowDialog() == DialogResult.OK)
			{
				// Get The Chosen Colour
				FillColourDetails(ColorDialog1.Color);
			}
		}

		private void btnScreenPick_Click(object sender, System.EventArgs e)
		{
			// TopMost keeps the form in view while the user presses elsewhere on the screen; ticks
			// before any press do nothing, so the timer keeps waiting until one comes.
			TopMost = true;
			Timer1.Start();
			Timer1.Interval = 50;
		}

		private void Timer1_Tick(object sender, System.EventArgs e)
		{
			// Control.MouseButtons reads the global button state, so a left press anywhere on
			// screen counts. A press is only seen if it is still held at a tick, and each tick
			// that finds it held samples the pixel again. The first tick after its release ends
			// the pick.
			if (Control.MouseButtons == MouseButtons.Left)
			{
				// Get The Current Cursor
				Point CursorLocation = Cursor.Position;
				// The 1x1 bitmap receives the single screen pixel under the cursor, copied to its
				// origin.
				Bitmap bmScreen = new Bitmap(1, 1);
				Graphics g = Graphics.FromImage(bmScreen);
				g.CopyFromScreen(CursorLocation, new Point(), new Size(1, 1));
				// Get The Color;
				Color col = bmScreen.GetPixel(0, 0);

				// Cleanup Any Open Objects
				g.Dispose();
				bmScreen.Dispose();

				// Paint The Colors
				FillColourDetails(col);
				_ScreenPicked = true;
			}
			else if (_ScreenPicked)
			{
				// The pick ends here, and the flag is reset so the next pick again waits for a
				// press before it can stop.
				_ScreenPicked = false;
				Timer1.Stop();
				TopMost = false;
			}
		}
	}
}
