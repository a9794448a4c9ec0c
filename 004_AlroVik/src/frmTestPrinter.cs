/*
 * Test form that drives the VBtoConverter printer object, aliased as BrideLorConverter, to print
 * one or two sample pages. The two checkboxes choose the pages, and every checkbox click rewrites
 * the print button's label and enabled state. The print click draws page A (font tests, geometry,
 * line styles, fills) and/or page B, starts a new page between them only when both are chosen, and
 * finishes the job. Font, style and fill settings live on the shared Printer object and carry from
 * one call to the next, so the order of assignments decides what each printed line reports.
 */
using BrideLorConverter = VBtoConverter;
namespace AlroVik
{
	using System;
	using System.Drawing;
	using Microsoft.VisualBasic;

	public class frmTestPrinter : System.Windows.Forms.Form
	{
		public System.Windows.Forms.CheckBox CheckBoxPageA;
		public System.Windows.Forms.CheckBox CheckBoxPageB;
		public System.Windows.Forms.Button cmdPrint;
		public System.Windows.Forms.Label Label3;
		private System.ComponentModel.Container components;

		/// <summary>
		/// Default instance handed out by InstancePtr; set by the constructor only for the first
		/// form when none is open, cleared in Dispose.
		/// </summary>
		static protected frmTestPrinter _InstancePtr;
		public frmTestPrinter() : base()
		{
			//This call is required by the Windows Form Designer.
			InitializeComponent();
			//Add any constructor code after InitializeComponent call
			if (_InstancePtr == null && System.Windows.Forms.Application.OpenForms.Count == 0)
			{
				_InstancePtr = this;
			}
		}

		public static frmTestPrinter InstancePtr
		{
			get
			{
				if (_InstancePtr == null)
				{
					_InstancePtr = new frmTestPrinter();
				}
				return _InstancePtr;
			}
		}
		protected override void Dispose(bool disposing)
		{
			// Clearing before disposal stops InstancePtr from returning a disposed form.
			if (_InstancePtr == this)
			{
				_InstancePtr = null;
			}
			if (disposing)
			{
				if (components != null)
				{
					components.Dispose();
				}
			}
			base.Dispose(disposing);
		}

		//NOTE: The following procedure is required by the Windows Form Designer
		//It can be modified using the Windows Form Designer.  
		//Do not modify it using the code editor.
		private void InitializeComponent()
		{
      System.Resources.ResourceManager resources = new System.Resources.ResourceManager(typeof(frmTestPrinter));
      this.CheckBoxPageA = new System.Windows.Forms.CheckBox();
			this.CheckBoxPageB = new System.Windows.Forms.CheckBox();
			this.cmdPrint = new System.Windows.Forms.Button();
			this.Label3 = new System.Windows.Forms.Label();
			this.SuspendLayout();
			//
			//CheckBoxPageA
			//
			this.CheckBoxPageA.Name = "CheckBoxPageA";
			this.CheckBoxPageA.TabIndex = 1;
			this.CheckBoxPageA.Location = new System.Drawing.Point(16, 57);
			this.CheckBoxPageA.Size = new System.Drawing.Size(122, 25);
			this.CheckBoxPageA.Text = "print page \'A\'";
			this.CheckBoxPageA.BackColor = System.Drawing.SystemColors.Control;
			this.CheckBoxPageA.ForeColor = System.Drawing.SystemColors.ControlText;
			this.CheckBoxPageA.Checked = true;
			this.CheckBoxPageA.CheckState = System.Windows.Forms.CheckState.Checked;
			this.CheckBoxPageA.Click += new System.EventHandler(CheckBoxPageA_Click);
			//
			//CheckBoxPageB
			//
			this.CheckBoxPageB.Name = "CheckBoxPageB";
			this.CheckBoxPageB.TabIndex = 2;
			this.CheckBoxPageB.Location = new System.Drawing.Point(16, 89);
			this.CheckBoxPageB.Size = new System.Drawing.Size(130, 25);
			this.CheckBoxPageB.Text = "print page \'B\'";
			this.CheckBoxPageB.BackColor = System.Drawing.SystemColors.Control;
			this.CheckBoxPageB.ForeColor = System.Drawing.SystemColors.ControlText;
			this.CheckBoxPageB.Click += new System.EventHandler(CheckBoxPageB_Click);
			//
			//cmdPrint
			//
			this.cmdPrint.Name = "cmdPrint";
			this.cmdPrint.TabIndex = 0;
			this.cmdPrint.Location = new System.Drawing.Point(71, 129);
			this.cmdPrint.Size = new System.Drawing.Size(122, 33);
			this.cmdPrint.Text = "Print (page 1 only)";
			this.cmdPrint.BackColor = System.Drawing.SystemColors.Control;
			this.cmdPrint.ForeColor = System.Drawing.SystemColors.ControlText;
			this.cmdPrint.Click += new System.EventHandler(cmdPrint_Click);
			//
			//Label3
			//
			this.Label3.Name = "Label3";
			this.Label3.TabIndex = 3;
			this.Label3.Location = new System.Drawing.Point(8, 8);
			this.Label3.Size = new System.Drawing.Size(252, 41);
			this.Label3.Text = "The sample demonstrates a conversion of some Printer properties and methods by BrideLor software.";
			this.Label3.ForeColor = Color.FromArgb(0, 0, 255);
			this.Label3.BackColor = System.Drawing.SystemColors.Control;
			this.Label3.TextAlign = System.Drawing.ContentAlignment.TopCenter;
			//
			//frmTestPrinter
			//
			this.ClientSize = new System.Drawing.Size(265, 174);
			this.Controls.Add(this.CheckBoxPageA);
			this.Controls.Add(this.CheckBoxPageB);
			this.Controls.Add(this.cmdPrint);
			this.Controls.Add(this.Label3);
			this.Name = "frmTestPrinter";
			this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle;
			this.BackColor = System.Drawing.SystemColors.Control;
			this.ForeColor = System.Drawing.SystemColors.ControlText;
			this.MinimizeBox = false;
			this.MaximizeBox = false;
			this.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen;
			this.Text = "Test Printer";
			this.ResumeLayout(false);
		}


		/// <summary>
		/// Builds a string such as (FontName="...";  FontSize= 12;  FontBold=...;  FontItalic=...)
		/// from the current Printer settings; Str puts a leading space before non-negative numbers.
		/// </summary>
		private string getFontInfo()
		{
			string getFontInfo = "";
			string s = "";
			s = "FontName=\"" + BrideLorConverter.Printer.FontName + "\"";
			s = (s + ";  FontSize=" + Conversion.Str(BrideLorConverter.Printer.FontSize));
			s = (s + ";  FontBold=" + BrideLorConverter.ConversionStr(BrideLorConverter.Printer.FontBold));
			s = (s + ";  FontItalic=" + BrideLorConverter.ConversionStr(BrideLorConverter.Printer.FontItalic));
			getFontInfo = ("(" + s + ")");
			return getFontInfo;
		}
		/// <summary>
		/// With both boxes checked the label is "Print (pages 1, 2)"; with neither, s stays empty
		/// and the button is disabled, because Enabled is true only when at least one box is
		/// checked.
		/// </summary>
		private void CheckBoxesClick()
		{
			string s = "";
			if ((CheckBoxPageA.Checked & CheckBoxPageB.Checked))
			{
				s = "(pages 1, 2)";
			}
			else if (CheckBoxPageA.Checked)
			{
				s = "(page N 1 only)";
			}
			else if (CheckBoxPageB.Checked)
			{
				s = "(page N 2 only)";
			}
			cmdPrint.Text = ("Print " + s);
			cmdPrint.Enabled = (CheckBoxPageA.Checked | CheckBoxPageB.Checked);
		}
		private void CheckBoxPageA_Click(Object eventSender, EventArgs eventArgs)
		{
			CheckBoxesClick();
		}
		private void CheckBoxPageB_Click(Object eventSender, EventArgs eventArgs)
		{
			CheckBoxesClick();
		}

		private void PrintPageA()
		{
			BrideLorConverter.Printer.CurrentX = 800f;
			BrideLorConverter.Printer.CurrentY = 500;
			//main label
			string s = "";
			s = "C#";
			// Space(5) adds five leading spaces to the heading.
			s = (Strings.Space(5) + "www.sample-tools.example   BrideLor Converter   (test " + s + ")");
			BrideLorConverter.Printer.FontSize = 12;
			//<------------ Printer object demonstration <------------------
			BrideLorConverter.Printer.FontBold = true;
			BrideLorConverter.Printer.Print(s);
			BrideLorConverter.Printer.Print("");
			BrideLorConverter.Printer.FontItalic = true;
			// Each line reports the settings in force when it prints: A is bold italic at 12, B
			// italic at 12, C italic at 8, D plain at 8, and E, F, G in Courier New at 8 as bold,
			// bold italic and plain.
			BrideLorConverter.Printer.Print(("Test string A  " + getFontInfo()));
			BrideLorConverter.Printer.FontBold = false;
			BrideLorConverter.Printer.Print(("Test string B  " + getFontInfo()));
			BrideLorConverter.Printer.FontSize = 8;
			BrideLorConverter.Printer.Print(("Test string C  " + getFontInfo()));
			BrideLorConverter.Printer.FontItalic = false;
			BrideLorConverter.Printer.Print(("Test string D  " + getFontInfo()));
			BrideLorConverter.Printer.FontName = "Courier New";
			BrideLorConverter.Printer.FontBold = true;
			BrideLorConverter.Printer.Print(("Test string E  " + getFontInfo()));
			BrideLorConverter.Printer.FontItalic = true;
			BrideLorConverter.Printer.Print(("Test string F  " + getFontInfo()));
			BrideLorConverter.Printer.FontBold = false;
			BrideLorConverter.Printer.FontItalic = false;
			BrideLorConverter.Printer.Print(("Test string G  " + getFontInfo()));
			int k = 0;
			int l = 0;
			int n = 0;
			//cicle, line, arc <------
			float r = 1600;
			float cx = (float) (r*1.9);
			// With r = 1600, cx = 3040 and cy is 1760 past the current Y, so the outer circle's
			// radius of 1.1r (1760) reaches back exactly to the current Y.
			float cy = (float) (BrideLorConverter.Printer.CurrentY + r*1.1);
			BrideLorConverter.Printer.Circle(cx, cy, r*1.1, Color.Magenta);
			BrideLorConverter.Printer.Circle(cx, cy, r, Color.Black);

			int nr = 7;
			// Step angle 2π/7; points fi*l for l = 1..7 lie on the circle, and l = 7 lands at
			// angle 2π, the same point as angle 0.
			double fi = 2*3.1415926/nr;
			// The loop draws six arcs, each spanning one step and alternating black for odd l and
			// red for even l. Chords join each point l to every later point up to 7, giving
			// 6+5+4+3+2+1 = 21 lime lines.
			for (l = 1; l <= nr - 1; l++)
			{
				double fl = fi*l;
				if (l%2 == 1)
				{
					// 0.5*l is a double before the division, so l/nr is not truncated: l = 1 gives
					// radius 1600*0.5714 ≈ 914, and l = 6 gives ≈ 1486.
					BrideLorConverter.Printer.Arc(cx, cy, r*(0.5 + 0.5*l/nr), fl, fl + fi, Color.Black);
				}
				else
				{
					BrideLorConverter.Printer.Arc(cx, cy, r*(0.5 + 0.5*l/nr), fl, fl + fi, Color.Red);
				}
			
				float x1 = (float) (cx + r*Math.Cos(fl));
				float y1 = (float) (cy + r*Math.Sin(fl));
				for (n = l + 1; n <= nr; n++)
				{
					// fl is reused for the chord end points; the arc and x1, y1 have already
					// consumed the loop's own angle at this point.
					fl = fi*n;
					float x2 = (float) (cx + r*Math.Cos(fl));
					float y2 = (float) (cy + r*Math.Sin(fl));
					BrideLorConverter.Printer.Line(x1, y1, x2, y2, Color.Lime);
				}
			}
			BrideLorConverter.Printer.PSet(cx, cy, Color.Black);
			BrideLorConverter.Printer.LineTo(cx + r*0.1, cy);
			BrideLorConverter.Printer.LineTo((float)Convert.ToInt32(cx + r*0.1), (float)Convert.ToInt32(cy), Color.Blue);
			BrideLorConverter.Printer.PSet(cx, cy, Color.Black);
			BrideLorConverter.Printer.LineTo(Convert.ToInt32(cx), Convert.ToInt32(cy - r*0.1), Color.Lime);
			BrideLorConverter.Printer.Print("0");
			// cx2 = 3040 + 2240 = 5280, which is 480 past the outer circle's right edge at cx +
			// 1.1r = 4800.
			int cx2 = Convert.ToInt32(cx + r*1.4);
			//rect
			BrideLorConverter.Printer.Rectangle(cx2 + 200, Convert.ToInt32(cy + 200), cx2 + 500, Convert.ToInt32(cy + r - 200), ColorTranslator.FromOle(Information.RGB(100, 100, 100)));
			BrideLorConverter.Printer.Line(cx2, cy, cx2 + 700, cy + r, Color.Black);
			BrideLorConverter.Printer.Rectangle(cx2, Convert.ToInt32(cy), cx2 + 700, Convert.ToInt32(cy + r), Color.Cyan);
	  
			//Page info
			BrideLorConverter.Printer.Print(("Page 'A';  Printer.Page=" + Conversion.Str(BrideLorConverter.Printer.Page)));

			// Sample lines start 200 below the current Y, and each later line sits 300 further
			// down.
			int y = Convert.ToInt32(BrideLorConverter.Printer.CurrentY + 200);
			//DrawStyle <--------
			for (k = 0; k <= 5; k++)
			{
				BrideLorConverter.Printer.DrawStyle = Convert.ToInt16(k);
				y = y + 300;
				BrideLorConverter.Printer.Line(400, y, 4800, y, Color.Black);
				BrideLorConverter.Printer.Print("DrawStyle = " + Conversion.Str(BrideLorConverter.Printer.DrawStyle));
			}
			BrideLorConverter.Printer.DrawStyle = 0;
			//DrawWidth <-------
			y = y + 200;
			// Widths are 1, 4 and 7 (1 + 3k); the width is set back to 1 before the circles.
			for (k = 0; k <= 2; k++)
			{
				BrideLorConverter.Printer.DrawWidth = Convert.ToInt16(1 + 3*k);
				y = y + 300;
				BrideLorConverter.Printer.Line(400, y, 4800, y, Color.Black);
				BrideLorConverter.Printer.Print("DrawWidth = " + Conversion.Str(BrideLorConverter.Printer.DrawWidth));
			}
			BrideLorConverter.Printer.DrawWidth = 1;
			//filled circles
			int radius = 600;
			// Moving y down by 600 clears the last line, since the circles have radii 360 and 480
			// and centres at x 1200 and 2400.
			y = y + radius;
			BrideLorConverter.Printer.FillColor = Color.Yellow;
			BrideLorConverter.Printer.FillStyle = 0;
			BrideLorConverter.Printer.Circle(2*radius, y, radius*0.6, Color.Black);
			BrideLorConverter.Printer.FillStyle = 1;
			BrideLorConverter.Printer.Circle(4*radius, y, radius*0.8, Color.Black);

		}

		private void PrintPageB()
		{
			// The black rectangle sits 100 inside the lime one on every side.
			BrideLorConverter.Printer.Rectangle(1100, 1100, 2400, 2000, Color.Black);
			BrideLorConverter.Printer.Rectangle(1000, 1000, 2500, 2100, Color.Lime);
			BrideLorConverter.Printer.Print(("Page 'B';  Printer.Page=" + Conversion.Str(BrideLorConverter.Printer.Page)));
		}

		/// <summary>
		/// NewPage is called only when page A was printed too, so B starts on its own page. EndDoc
		/// runs even when neither box is checked.
		/// </summary>
		private void cmdPrint_Click(Object eventSender, EventArgs eventArgs)
		{
			if (CheckBoxPageA.Checked)
			{
				PrintPageA();
			}
			if (CheckBoxPageB.Checked)
			{
				if (CheckBoxPageA.Checked)
				{
					BrideLorConverter.Printer.NewPage();
				}
				PrintPageB();
			}
			BrideLorConverter.Printer.EndDoc();
		}
	} // frmTestPrinter
} // AlroVik
