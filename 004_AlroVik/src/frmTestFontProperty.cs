/*
 * Runs a dialog where the user changes the font name, size, style flags and colors of a group of
 * sample controls, then shows the label's resulting font in the test frame's caption. Each font
 * handler passes every sample control's current Font through a VBtoConverter call and assigns the
 * returned Font back to that control. Color handlers go through SetBackColor or SetForeColor
 * instead. Every handler ends by calling ShowProps, so the caption always reflects the latest
 * change. A static _InstancePtr holds a default instance that is created on demand and cleared
 * when that form is disposed.
 */
using System;
using System.Drawing;
using System.Windows.Forms;
using Microsoft.VisualBasic.CompilerServices;
using Microsoft.VisualBasic;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing.Printing;

namespace AlroVik
{
	public class frmTestFontProperty : System.Windows.Forms.Form
	{
		#region "Windows Form Designer generated code "
		public frmTestFontProperty()
		{
			InitializeComponent();
			// Only the first form built while no other forms are open becomes the default
			// instance; later instances never replace it.
			if (_InstancePtr == null && System.Windows.Forms.Application.OpenForms.Count == 0)
			{
				_InstancePtr = this;
			}
		}

		public static frmTestFontProperty InstancePtr
		{
			get
			{
				// Lazily builds the default instance, so InstancePtr never returns null.
				if (_InstancePtr == null)
					_InstancePtr = new frmTestFontProperty();
				return _InstancePtr;
			}
		}

		//Form overrides dispose to clean up the component list.
		protected override void Dispose(bool Disposing)
		{
			// Clearing the static pointer makes the next InstancePtr call build a fresh form
			// instead of handing back a disposed one.
			if (_InstancePtr == this)
				_InstancePtr = null;
			if (Disposing)
			{
				if (components != null)
					components.Dispose();
			}
			base.Dispose(Disposing);
		}

		//Required by the Windows Form Designer
		private System.ComponentModel.Container components = null;
		protected static frmTestFontProperty _InstancePtr;
		public System.Windows.Forms.GroupBox Frame1;
		public System.Windows.Forms.ComboBox ComboFontName;
		public Button CmdBackColorCyan;
		public Button CmdBackColorBlue;
		public Button CmdForeColorYellow;
		public Button CmdForeColorRed;
		public CheckBox cbItalic;
		public CheckBox cbBold;
		public CheckBox cbUnderline;
		public Button CmdSizePlus;
		public Button CmdSizeMinus;
		public CheckBox cbStrikethrough;
		public Label Label2;
		public GroupBox FrameTest;
		public RadioButton OptTest;
		public CheckBox CheckTest;
		public Button CmdTest;
		public TextBox EdtTest;
		public Label LblTest;

		/// <summary>
		/// Holds the last size computed by the size buttons; it is recomputed from LblTest on every
		/// click, so the stored value itself is never read back.
		/// </summary>
		private float Value = 0;
		/// <summary>
		/// Holds the Checked value of whichever style check box was clicked last; each style
		/// handler overwrites it before use.
		/// </summary>
		private bool bValue = false;

		// NOTE: The following procedure is required by the Windows Form Designer
		// It can be modified using the Windows Form Designer.
		// Do not modify it using the code editor.
		private void InitializeComponent()
		{
            System.Resources.ResourceManager resources = new System.Resources.ResourceManager(typeof(frmTestFontProperty));
            this.Frame1 = new System.Windows.Forms.GroupBox();
            this.ComboFontName = new System.Windows.Forms.ComboBox();
            this.CmdBackColorCyan = new System.Windows.Forms.Button();
            this.CmdBackColorBlue = new System.Windows.Forms.Button();
            this.CmdForeColorYellow = new System.Windows.Forms.Button();
            this.CmdForeColorRed = new System.Windows.Forms.Button();
            this.cbItalic = new System.Windows.Forms.CheckBox();
            this.cbBold = new System.Windows.Forms.CheckBox();
            this.cbUnderline = new System.Windows.Forms.CheckBox();
            this.CmdSizePlus = new System.Windows.Forms.Button();
            this.CmdSizeMinus = new System.Windows.Forms.Button();
            this.cbStrikethrough = new System.Windows.Forms.CheckBox();
            this.Label2 = new System.Windows.Forms.Label();
            this.FrameTest = new System.Windows.Forms.GroupBox();
            this.OptTest = new System.Windows.Forms.RadioButton();
            this.CheckTest = new System.Windows.Forms.CheckBox();
            this.CmdTest = new System.Windows.Forms.Button();
            this.EdtTest = new System.Windows.Forms.TextBox();
            this.LblTest = new System.Windows.Forms.Label();
            this.SuspendLayout();
            //
            //Frame1
            //
            this.Frame1.BackColor = System.Drawing.SystemColors.Control;
            this.Frame1.Controls.Add(ComboFontName);
            this.Frame1.Controls.Add(CmdBackColorCyan);
            this.Frame1.Controls.Add(CmdBackColorBlue);
            this.Frame1.Controls.Add(CmdForeColorYellow);
            this.Frame1.Controls.Add(CmdForeColorRed);
            this.Frame1.Controls.Add(cbItalic);
            this.Frame1.Controls.Add(cbBold);
            this.Frame1.Controls.Add(cbUnderline);
            this.Frame1.Controls.Add(CmdSizePlus);
            this.Frame1.Controls.Add(CmdSizeMinus);
            this.Frame1.Controls.Add(cbStrikethrough);
            this.Frame1.Controls.Add(Label2);
            this.Frame1.ForeColor = System.Drawing.Color.FromArgb(192 , 0 , 192);
            this.Frame1.Location = new System.Drawing.Point(8 , 218);
            this.Frame1.Name = "Frame1";
            this.Frame1.Size = new System.Drawing.Size(349 , 163);
            this.Frame1.TabIndex = 17;
            this.Frame1.Text = "Press any button:";
            //
            //ComboFontName
            //
            this.ComboFontName.BackColor = System.Drawing.SystemColors.Window;
            this.ComboFontName.ForeColor = System.Drawing.SystemColors.WindowText;
            this.ComboFontName.Items.AddRange(new object[] {
			"Arial",
			"Courier",
			"Courier New",
			"MS Sans Serif",
			"Symbol",
			"Terminal",
			"Unknown"
			});
            this.ComboFontName.Location = new System.Drawing.Point(121 , 129);
            this.ComboFontName.Name = "ComboFontName";
            this.ComboFontName.Size = new System.Drawing.Size(106 , 21);
            this.ComboFontName.TabIndex = 10;
            this.ComboFontName.Text = "";
            this.ComboFontName.DropDownStyle = ComboBoxStyle.DropDownList;
            this.ComboFontName.SelectedIndexChanged += new System.EventHandler(this.ComboFontName_SelectedIndexChanged);
            //
            //CmdBackColorCyan
            //
            this.CmdBackColorCyan.BackColor = System.Drawing.SystemColors.Control;
            this.CmdBackColorCyan.ForeColor = System.Drawing.SystemColors.ControlText;
            this.CmdBackColorCyan.Location = new System.Drawing.Point(121 , 24);
            this.CmdBackColorCyan.Name = "CmdBackColorCyan";
            this.CmdBackColorCyan.Size = new System.Drawing.Size(106 , 25);
            this.CmdBackColorCyan.TabIndex = 1;
            this.CmdBackColorCyan.Text = "BackColor=Cyan";
            this.CmdBackColorCyan.Click += new System.EventHandler(this.CmdBackColorCyan_Click);
            //
            //CmdBackColorBlue
            //
            this.CmdBackColorBlue.BackColor = System.Drawing.SystemColors.Control;
            this.CmdBackColorBlue.ForeColor = System.Drawing.SystemColors.ControlText;
            this.CmdBackColorBlue.Location = new System.Drawing.Point(8 , 24);
            this.CmdBackColorBlue.Name = "CmdBackColorBlue";
            this.CmdBackColorBlue.Size = new System.Drawing.Size(106 , 25);
            this.CmdBackColorBlue.TabIndex = 0;
            this.CmdBackColorBlue.Text = "BackColor=Blue";
            this.CmdBackColorBlue.Click += new System.EventHandler(this.CmdBackColorBlue_Click);
            //
            //CmdForeColorYellow
            //
            this.CmdForeColorYellow.BackColor = System.Drawing.SystemColors.Control;
            this.CmdForeColorYellow.ForeColor = System.Drawing.SystemColors.ControlText;
            this.CmdForeColorYellow.Location = new System.Drawing.Point(8 , 57);
            this.CmdForeColorYellow.Name = "CmdForeColorYellow";
            this.CmdForeColorYellow.Size = new System.Drawing.Size(106 , 25);
            this.CmdForeColorYellow.TabIndex = 2;
            this.CmdForeColorYellow.Text = "ForeColor=Yellow";
            this.CmdForeColorYellow.Click += new System.EventHandler(this.CmdForeColorYellow_Click);
            //
            //CmdForeColorRed
            //
            this.CmdForeColorRed.BackColor = System.Drawing.SystemColors.Control;
            this.CmdForeColorRed.ForeColor = System.Drawing.SystemColors.ControlText;
            this.CmdForeColorRed.Location = new System.Drawing.Point(121 , 57);
            this.CmdForeColorRed.Name = "CmdForeColorRed";
            this.CmdForeColorRed.Size = new System.Drawing.Size(106 , 25);
            this.CmdForeColorRed.TabIndex = 3;
            this.CmdForeColorRed.Text = "ForeColor=Red";
            this.CmdForeColorRed.Click += new System.EventHandler(this.CmdForeColorRed_Click);
            //
            //cbItalic
            //
            this.cbItalic.BackColor = System.Drawing.SystemColors.Control;
            this.cbItalic.Checked = true;
            this.cbItalic.ForeColor = System.Drawing.SystemColors.ControlText;
            this.cbItalic.Location = new System.Drawing.Point(243 , 49);
            this.cbItalic.Name = "cbItalic";
            this.cbItalic.Size = new System.Drawing.Size(90 , 17);
            this.cbItalic.TabIndex = 7;
            this.cbItalic.Text = "Italic";
            this.cbItalic.CheckState = System.Windows.Forms.CheckState.Indeterminate;
            this.cbItalic.Click += new System.EventHandler(this.cbItalic_Click);
            //
            //cbBold
            //
            this.cbBold.BackColor = System.Drawing.SystemColors.Control;
            this.cbBold.Checked = true;
            this.cbBold.ForeColor = System.Drawing.SystemColors.ControlText;
            this.cbBold.Location = new System.Drawing.Point(243 , 24);
            this.cbBold.Name = "cbBold";
            this.cbBold.Size = new System.Drawing.Size(90 , 17);
            this.cbBold.TabIndex = 6;
            this.cbBold.Text = "Bold";
            this.cbBold.CheckState = System.Windows.Forms.CheckState.Indeterminate;
            this.cbBold.Click += new System.EventHandler(this.cbBold_Click);
            //
            //cbUnderline
            //
            this.cbUnderline.BackColor = System.Drawing.SystemColors.Control;
            this.cbUnderline.Checked = true;
            this.cbUnderline.ForeColor = System.Drawing.SystemColors.ControlText;
            this.cbUnderline.Location = new System.Drawing.Point(243 , 97);
            this.cbUnderline.Name = "cbUnderline";
            this.cbUnderline.Size = new System.Drawing.Size(90 , 17);
            this.cbUnderline.TabIndex = 9;
            this.cbUnderline.Text = "Underline";
            this.cbUnderline.CheckState = System.Windows.Forms.CheckState.Indeterminate;
            this.cbUnderline.Click += new System.EventHandler(this.cbUnderline_Click);
            //
            //CmdSizePlus
            //
            this.CmdSizePlus.BackColor = System.Drawing.SystemColors.Control;
            this.CmdSizePlus.ForeColor = System.Drawing.SystemColors.ControlText;
            this.CmdSizePlus.Location = new System.Drawing.Point(8 , 89);
            this.CmdSizePlus.Name = "CmdSizePlus";
            this.CmdSizePlus.Size = new System.Drawing.Size(106 , 25);
            this.CmdSizePlus.TabIndex = 4;
            this.CmdSizePlus.Text = "Size = Size+2";
            this.CmdSizePlus.Click += new System.EventHandler(this.CmdSizePlus_Click);
            //
            //CmdSizeMinus
            //
            this.CmdSizeMinus.BackColor = System.Drawing.SystemColors.Control;
            this.CmdSizeMinus.ForeColor = System.Drawing.SystemColors.ControlText;
            this.CmdSizeMinus.Location = new System.Drawing.Point(121 , 89);
            this.CmdSizeMinus.Name = "CmdSizeMinus";
            this.CmdSizeMinus.Size = new System.Drawing.Size(106 , 25);
            this.CmdSizeMinus.TabIndex = 5;
            this.CmdSizeMinus.Text = "Size = Size-2";
            this.CmdSizeMinus.Click += new System.EventHandler(this.CmdSizeMinus_Click);
            //
            //cbStrikethrough
            //
            this.cbStrikethrough.BackColor = System.Drawing.SystemColors.Control;
            this.cbStrikethrough.Checked = true;
            this.cbStrikethrough.ForeColor = System.Drawing.SystemColors.ControlText;
            this.cbStrikethrough.Location = new System.Drawing.Point(243 , 73);
            this.cbStrikethrough.Name = "cbStrikethrough";
            this.cbStrikethrough.Size = new System.Drawing.Size(90 , 17);
            this.cbStrikethrough.TabIndex = 8;
            this.cbStrikethrough.Text = "Strikethrough";
            this.cbStrikethrough.CheckState = System.Windows.Forms.CheckState.Indeterminate;
            this.cbStrikethrough.Click += new System.EventHandler(this.cbStrikethrough_Click);
            //
            //Label2
            //
            this.Label2.BackColor = System.Drawing.SystemColors.Control;
            this.Label2.ForeColor = System.Drawing.SystemColors.ControlText;
            this.Label2.Location = new System.Drawing.Point(24 , 132);
            this.Label2.Name = "Label2";
            this.Label2.Size = new System.Drawing.Size(82 , 17);
            this.Label2.TabIndex = 18;
            this.Label2.Text = "*.Font.Name =";
            this.Label2.TextAlign = System.Drawing.ContentAlignment.TopRight;
            //
            //FrameTest
            //
            this.FrameTest.BackColor = System.Drawing.SystemColors.Control;
            this.FrameTest.Controls.Add(OptTest);
            this.FrameTest.Controls.Add(CheckTest);
            this.FrameTest.Controls.Add(CmdTest);
            this.FrameTest.Controls.Add(EdtTest);
            this.FrameTest.Controls.Add(LblTest);
            this.FrameTest.ForeColor = System.Drawing.SystemColors.ControlText;
            this.FrameTest.Font = new System.Drawing.Font("MS Sans Serif" , 8.25f , System.Drawing.FontStyle.Bold , System.Drawing.GraphicsUnit.Point , 204);
            this.FrameTest.Location = new System.Drawing.Point(8 , 8);
            this.FrameTest.Name = "FrameTest";
            this.FrameTest.Size = new System.Drawing.Size(349 , 203);
            this.FrameTest.TabIndex = 15;
            this.FrameTest.Text = "Test ";
            //
            //OptTest
            //
            this.OptTest.BackColor = System.Drawing.SystemColors.Control;
            this.OptTest.ForeColor = System.Drawing.SystemColors.ControlText;
            this.OptTest.Location = new System.Drawing.Point(178 , 162);
            this.OptTest.Name = "OptTest";
            this.OptTest.Size = new System.Drawing.Size(155 , 25);
            this.OptTest.TabIndex = 14;
            this.OptTest.Text = "Option1";
            this.OptTest.Font = new System.Drawing.Font("Arial Black" , 8.25f , System.Drawing.FontStyle.Regular , System.Drawing.GraphicsUnit.Point , 204);
            //
            //CheckTest
            //
            this.CheckTest.BackColor = System.Drawing.SystemColors.Control;
            this.CheckTest.ForeColor = System.Drawing.SystemColors.ControlText;
            this.CheckTest.Location = new System.Drawing.Point(178 , 129);
            this.CheckTest.Name = "CheckTest";
            this.CheckTest.Size = new System.Drawing.Size(155 , 33);
            this.CheckTest.TabIndex = 13;
            this.CheckTest.Text = "Check1";
            this.CheckTest.Font = new System.Drawing.Font("Courier New" , 8.25f , System.Drawing.FontStyle.Italic , System.Drawing.GraphicsUnit.Point , 204);
            //
            //CmdTest
            //
            this.CmdTest.BackColor = System.Drawing.SystemColors.Control;
            this.CmdTest.ForeColor = System.Drawing.SystemColors.ControlText;
            this.CmdTest.Location = new System.Drawing.Point(8 , 129);
            this.CmdTest.Name = "CmdTest";
            this.CmdTest.Size = new System.Drawing.Size(147 , 50);
            this.CmdTest.TabIndex = 12;
            this.CmdTest.Text = "Command1";
            this.CmdTest.Font = new System.Drawing.Font("Arial" , 9.75f , System.Drawing.FontStyle.Italic | System.Drawing.FontStyle.Bold , System.Drawing.GraphicsUnit.Point , 204);
            //
            //EdtTest
            //
            this.EdtTest.BackColor = System.Drawing.SystemColors.Desktop;
            this.EdtTest.ForeColor = System.Drawing.SystemColors.Info;
            this.EdtTest.Location = new System.Drawing.Point(8 , 73);
            this.EdtTest.Name = "EdtTest";
            this.EdtTest.ReadOnly = true;
            this.EdtTest.Size = new System.Drawing.Size(325 , 50);
            this.EdtTest.TabIndex = 11;
            this.EdtTest.Text = "Test Test Test Test Test Test Test Test";
            this.EdtTest.Font = new System.Drawing.Font("MS Sans Serif" , 12.0f , System.Drawing.FontStyle.Underline , System.Drawing.GraphicsUnit.Point , 204);
            //
            //LblTest
            //
            this.LblTest.BackColor = System.Drawing.Color.FromArgb(255 , 128 , 0);
            this.LblTest.ForeColor = System.Drawing.Color.FromArgb(128 , 0 , 128);
            this.LblTest.Location = new System.Drawing.Point(8 , 24);
            this.LblTest.Name = "LblTest";
            this.LblTest.Size = new System.Drawing.Size(325 , 33);
            this.LblTest.TabIndex = 16;
            this.LblTest.Text = "Test Test Test Test Test Test Test Test";
            this.LblTest.Font = new System.Drawing.Font("MS Sans Serif" , 9.75f , System.Drawing.FontStyle.Strikeout | System.Drawing.FontStyle.Italic , System.Drawing.GraphicsUnit.Point , 204);
            //
            //frmTestFontProperty
            //
            this.BackColor = System.Drawing.SystemColors.Control;
            this.ClientSize = new System.Drawing.Size(364 , 388);
            this.Controls.Add(Frame1);
            this.Controls.Add(FrameTest);
            this.ForeColor = System.Drawing.SystemColors.ControlText;
            this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog;
            this.MaximizeBox = false;
            this.MinimizeBox = false;
            this.Name = "frmTestFontProperty";
            this.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent;
            this.Text = "Test \"Font Properties\"";
            this.Frame1.ResumeLayout(false);
            this.OptTest.ResumeLayout(false);
            this.CheckTest.ResumeLayout(false);
            this.CmdTest.ResumeLayout(false);
            this.EdtTest.ResumeLayout(false);
            this.LblTest.ResumeLayout(false);
            this.FrameTest.ResumeLayout(false);
            this.ResumeLayout(false);
		}

		#endregion
		/// <summary>
		/// The combo is a DropDownList, so its Text is always one of the listed names when this
		/// fires.
		/// </summary>
		private void ComboFontName_SelectedIndexChanged(System.Object eventSender, System.EventArgs eventArgs)
		{
			string NewFontName = "";
			NewFontName = ComboFontName.Text;
			
			// The frame's font is changed along with the five sample controls inside it.
			FrameTest.Font = VBtoConverter.SetFontName(FrameTest.Font, NewFontName);
			
			LblTest.Font = VBtoConverter.SetFontName(LblTest.Font, NewFontName);
			EdtTest.Font = VBtoConverter.SetFontName(EdtTest.Font, NewFontName);
			CmdTest.Font = VBtoConverter.SetFontName(CmdTest.Font, NewFontName);
			CheckTest.Font = VBtoConverter.SetFontName(CheckTest.Font, NewFontName);
			OptTest.Font = VBtoConverter.SetFontName(OptTest.Font, NewFontName);
			
			ShowProps();
		}
		/// <summary>
		/// Covers the five sample controls but not FrameTest, whose background stays as set in the
		/// designer.
		/// </summary>
		private void SetBackColor(System.Drawing.Color col)
		{
			LblTest.BackColor = col;
			EdtTest.BackColor = col;
			CheckTest.BackColor = col;
			OptTest.BackColor = col;
			CmdTest.BackColor = col;
			ShowProps();
		}
		private void CmdBackColorBlue_Click(System.Object eventSender, System.EventArgs eventArgs)
		{
			SetBackColor(System.Drawing.Color.Blue);
			
		}
		private void CmdBackColorCyan_Click(System.Object eventSender, System.EventArgs eventArgs)
		{
			SetBackColor(System.Drawing.Color.Cyan);
		}
		
		/// <summary>
		/// Unlike SetBackColor, this includes FrameTest but leaves CmdTest's text color unchanged.
		/// </summary>
		private void SetForeColor(System.Drawing.Color col)
		{
			FrameTest.ForeColor = col;
			LblTest.ForeColor = col;
			EdtTest.ForeColor = col;
			CheckTest.ForeColor = col;
			OptTest.ForeColor = col;
			ShowProps();
		}

		private void CmdForeColorYellow_Click(System.Object eventSender, System.EventArgs eventArgs)
		{
			SetForeColor(System.Drawing.Color.Yellow);
		}
		private void CmdForeColorRed_Click(System.Object eventSender, System.EventArgs eventArgs)
		{
			SetForeColor(System.Drawing.Color.Red);
		}
		private void CmdSizePlus_Click(System.Object eventSender, System.EventArgs eventArgs)
		{
			// The new size comes from LblTest alone and is applied to every control, so sizes
			// converge. For example, LblTest at 9.75 gives 11.75, and EdtTest drops from 12 to
			// 11.75.
			Value = LblTest.Font.Size + 2;
			
			FrameTest.Font = VBtoConverter.SetFontSize(FrameTest.Font, Value);
			
			LblTest.Font = VBtoConverter.SetFontSize(LblTest.Font, Value);
			EdtTest.Font = VBtoConverter.SetFontSize(EdtTest.Font, Value);
			CmdTest.Font = VBtoConverter.SetFontSize(CmdTest.Font, Value);
			CheckTest.Font = VBtoConverter.SetFontSize(CheckTest.Font, Value);
			OptTest.Font = VBtoConverter.SetFontSize(OptTest.Font, Value);
			
			ShowProps();
		}
		private void CmdSizeMinus_Click(System.Object eventSender, System.EventArgs eventArgs)
		{
			// The result is clamped at 2, so LblTest at 3.75 gives 1.75, which becomes 2, and
			// repeated clicks stay at 2.
			Value = LblTest.Font.Size - 2;
			if (Value < 2)
			{
				Value = 2;
			}
			
			FrameTest.Font = VBtoConverter.SetFontSize(FrameTest.Font, Value);
			
			LblTest.Font = VBtoConverter.SetFontSize(LblTest.Font, Value);
			EdtTest.Font = VBtoConverter.SetFontSize(EdtTest.Font, Value);
			CmdTest.Font = VBtoConverter.SetFontSize(CmdTest.Font, Value);
			CheckTest.Font = VBtoConverter.SetFontSize(CheckTest.Font, Value);
			OptTest.Font = VBtoConverter.SetFontSize(OptTest.Font, Value);
			
			ShowProps();
		}
		private void cbBold_Click(System.Object eventSender, System.EventArgs eventArgs)
		{
			// Checked is true for both the Checked and Indeterminate states. The designer starts
			// all four style boxes as Indeterminate, so they read as on until first cleared.
			bValue = cbBold.Checked;
			
			FrameTest.Font = VBtoConverter.SetFontStyle(FrameTest.Font, System.Drawing.FontStyle.Bold, bValue);
			
			LblTest.Font = VBtoConverter.SetFontStyle(LblTest.Font, System.Drawing.FontStyle.Bold, bValue);
			EdtTest.Font = VBtoConverter.SetFontStyle(EdtTest.Font, System.Drawing.FontStyle.Bold, bValue);
			CmdTest.Font = VBtoConverter.SetFontStyle(CmdTest.Font, System.Drawing.FontStyle.Bold, bValue);
			CheckTest.Font = VBtoConverter.SetFontStyle(CheckTest.Font, System.Drawing.FontStyle.Bold, bValue);
			OptTest.Font = VBtoConverter.SetFontStyle(OptTest.Font, System.Drawing.FontStyle.Bold, bValue);
			
			ShowProps();
		}
		private void cbItalic_Click(System.Object eventSender, System.EventArgs eventArgs)
		{
			// Applies or removes only the Italic flag on each control, leaving its other style
			// bits as they were.
			bValue = cbItalic.Checked;
			
			FrameTest.Font = VBtoConverter.SetFontStyle(FrameTest.Font, System.Drawing.FontStyle.Italic, bValue);
			
			LblTest.Font = VBtoConverter.SetFontStyle(LblTest.Font, System.Drawing.FontStyle.Italic, bValue);
			EdtTest.Font = VBtoConverter.SetFontStyle(EdtTest.Font, System.Drawing.FontStyle.Italic, bValue);
			CmdTest.Font = VBtoConverter.SetFontStyle(CmdTest.Font, System.Drawing.FontStyle.Italic, bValue);
			CheckTest.Font = VBtoConverter.SetFontStyle(CheckTest.Font, System.Drawing.FontStyle.Italic, bValue);
			OptTest.Font = VBtoConverter.SetFontStyle(OptTest.Font, System.Drawing.FontStyle.Italic, bValue);
			
			ShowProps();
		}
		private void cbStrikethrough_Click(System.Object eventSender, System.EventArgs eventArgs)
		{
			// The Strikeout style flag is what ShowProps reports as "Strikethrough".
			bValue = cbStrikethrough.Checked;
			
			FrameTest.Font = VBtoConverter.SetFontStyle(FrameTest.Font, System.Drawing.FontStyle.Strikeout, bValue);
			
			LblTest.Font = VBtoConverter.SetFontStyle(LblTest.Font, System.Drawing.FontStyle.Strikeout, bValue);
			EdtTest.Font = VBtoConverter.SetFontStyle(EdtTest.Font, System.Drawing.FontStyle.Strikeout, bValue);
			CmdTest.Font = VBtoConverter.SetFontStyle(CmdTest.Font, System.Drawing.FontStyle.Strikeout, bValue);
			CheckTest.Font = VBtoConverter.SetFontStyle(CheckTest.Font, System.Drawing.FontStyle.Strikeout, bValue);
			OptTest.Font = VBtoConverter.SetFontStyle(OptTest.Font, System.Drawing.FontStyle.Strikeout, bValue);
			
			ShowProps();
		}
		private void cbUnderline_Click(System.Object eventSender, System.EventArgs eventArgs)
		{

			// Same pattern as the other style boxes, for the Underline flag.
			bValue = cbUnderline.Checked;

			FrameTest.Font = VBtoConverter.SetFontStyle(FrameTest.Font, System.Drawing.FontStyle.Underline, bValue);

			LblTest.Font = VBtoConverter.SetFontStyle(LblTest.Font, System.Drawing.FontStyle.Underline, bValue);
			EdtTest.Font = VBtoConverter.SetFontStyle(EdtTest.Font, System.Drawing.FontStyle.Underline, bValue);
			CmdTest.Font = VBtoConverter.SetFontStyle(CmdTest.Font, System.Drawing.FontStyle.Underline, bValue);
			CheckTest.Font = VBtoConverter.SetFontStyle(CheckTest.Font, System.Drawing.FontStyle.Underline, bValue);
			OptTest.Font = VBtoConverter.SetFontStyle(OptTest.Font, System.Drawing.FontStyle.Underline, bValue);

			ShowProps();
		}
		/// <summary>
		/// Describes only LblTest's font, not the other controls, whose fonts may differ in size or
		/// style. With the designer font this gives "MS Sans Serif" in quotes, then ";  Size= 9.75;
		/// Italic;  Strikethrough".
		/// </summary>
		private void ShowProps()
		{
			string temp_props = "";
			temp_props = "\"" + LblTest.Font.Name + "\"";
			// Conversion.Str puts a leading space before non-negative numbers and always uses a
			// period as the decimal separator.
			temp_props = temp_props + ";  Size=" + Conversion.Str(LblTest.Font.Size);
			if (LblTest.Font.Bold)
			{
				temp_props = temp_props + ";  Bold";
			}
			if (LblTest.Font.Italic)
			{
				temp_props = temp_props + ";  Italic";
			}
			if (LblTest.Font.Strikeout)
			{
				temp_props = temp_props + ";  Strikethrough";
			}
			if (LblTest.Font.Underline)
			{
				temp_props = temp_props + ";  Underline";
			}
			// Overwrites the frame caption "Test " set in the designer; the original caption is
			// not restored.
			FrameTest.Text = temp_props;
			
		}
	}
}
