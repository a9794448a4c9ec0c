/*
 * Runs VB-style numeric and string conversion checks inside a small Windows Forms window and
 * reports each outcome. Clicking the single button calls RunAllTest, which clears the shared
 * mdlCommonVars.ErrorsString and the list box, runs Test0 and then Test1, and finally shows either
 * the collected error text or a success message. The two test methods compute values with
 * System.Convert, the Microsoft.VisualBasic Conversion and Strings helpers, and VBtoConverter.
 * They pass each computed value and its expected value to VerifyIntValues, VerifyValues or
 * VerifyStrValues. Those verifiers add one Ok or Error line per check to the list box, and append
 * failure text built by AddErrLine (string checks use HaveDiffs) to ErrorsString.
 */
namespace AlroVik
{
	using System;
	using System.ComponentModel;
	using System.Drawing;
	using System.Windows.Forms;
	using Microsoft.VisualBasic.CompilerServices;
	using Microsoft.VisualBasic;

	/// <summary>
	/// Form with a results list and one button; every check runs synchronously on the UI thread
	/// inside the Click handler, so the window does not respond until the closing message box
	/// appears.
	/// </summary>
	public class frmTestTypeCast : System.Windows.Forms.Form
	{
		/// <summary>
		/// First constant set uses double for both the fractional and the currency values; in the
		/// shown code only ccC is read, at the ppD assignment in Test1.
		/// </summary>
		const int ccI = 60;
		const int ccL = 65;
		const double ccF = 60.1;
		const double ccD = 70.1;
		const string ccS = "80";
		const double ccC = 169.95;
		const bool ccB = true;

		public System.Windows.Forms.ListBox ListBoxResults;
		public System.Windows.Forms.Button CmdTestTypeCast;
		/// <summary>
		/// Builds the list box and button, wires Click to CmdTestTypeCast_Click and Load to
		/// frmTestTypeCast_Load, and uses a fixed border with no minimize or maximize so the 350 by
		/// 351 client area keeps its layout; SuspendLayout and ResumeLayout(false) batch the
		/// property changes.
		/// </summary>
		private void InitializeComponent()
		{
			System.Resources.ResourceManager resources = new System.Resources.ResourceManager(typeof(frmTestTypeCast));
			this.ListBoxResults = new System.Windows.Forms.ListBox();
			this.CmdTestTypeCast = new System.Windows.Forms.Button();
			this.SuspendLayout();
			this.ListBoxResults.Name = "ListBoxResults";
			this.ListBoxResults.TabIndex = 1;
			this.ListBoxResults.Location = new System.Drawing.Point(8, 8);
			this.ListBoxResults.Size = new System.Drawing.Size(333, 293);
			this.ListBoxResults.BackColor = System.Drawing.SystemColors.Window;
			this.ListBoxResults.ForeColor = System.Drawing.SystemColors.WindowText;
			this.CmdTestTypeCast.Name = "CmdTestTypeCast";
			this.CmdTestTypeCast.TabIndex = 0;
			this.CmdTestTypeCast.Location = new System.Drawing.Point(113, 316);
			this.CmdTestTypeCast.Size = new System.Drawing.Size(122, 25);
			this.CmdTestTypeCast.Text = "Test Type Cast";
			this.CmdTestTypeCast.BackColor = System.Drawing.SystemColors.Control;
			this.CmdTestTypeCast.ForeColor = System.Drawing.SystemColors.ControlText;
			this.CmdTestTypeCast.Click += new System.EventHandler(this.CmdTestTypeCast_Click);
			this.ClientSize = new System.Drawing.Size(350, 351);
			this.Controls.Add(this.ListBoxResults);
			this.Controls.Add(this.CmdTestTypeCast);
			this.Name = "frmTestTypeCast";
			this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle;
			this.BackColor = System.Drawing.SystemColors.Control;
			this.ForeColor = System.Drawing.SystemColors.ControlText;
			this.MinimizeBox = false;
			this.MaximizeBox = false;
			this.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen;
			this.Load += new System.EventHandler(this.frmTestTypeCast_Load);
			this.Text = "Test Type Cast";
			this.ResumeLayout(false);
		}

		/// <summary>
		/// Default instance handed out by InstancePtr; Dispose clears it so a closed form is not
		/// returned again.
		/// </summary>
		protected static frmTestTypeCast _InstancePtr = null;
		public frmTestTypeCast() : base()
		{
			//This call is required by the Windows Form Designer.
			InitializeComponent();
			//Add any initialization after the InitializeComponent() call
			if (_InstancePtr == null && System.Windows.Forms.Application.OpenForms.Count == 0) {
				// Only a form built while no default exists and no form is open registers itself;
				// forms created later, or while another window is open, leave the slot unchanged.
				_InstancePtr = this;
			}
		}

		/// <summary>
		/// Lazily creates a form on first read when the slot is empty; the getter stores the new
		/// form itself, whatever the constructor decided.
		/// </summary>
		public static frmTestTypeCast InstancePtr
		{
			get
			{
				if (_InstancePtr == null) {
					_InstancePtr = new frmTestTypeCast();
				}
				return _InstancePtr;
			}
		}

		//Form overrides dispose to clean up the component list.
		protected override void Dispose(bool disposing)
		{
			// Frees the default slot before disposal so the next InstancePtr read builds a fresh
			// form instead of returning a disposed one.
			if (_InstancePtr == this) {
				_InstancePtr = null;
			}
			// Components are released only on an explicit Dispose, not on the finalizer path,
			// following the standard disposing pattern.
			if (disposing) {
				if (components != null) {
					components.Dispose();
				}
			}
			base.Dispose(disposing);
		}

		//Required by the Windows Form Designer
		private System.ComponentModel.Container components = null;


		private void frmTestTypeCast_Load(System.Object eventSender, System.EventArgs eventArgs)
		{
		}

		private void CmdTestTypeCast_Click(System.Object eventSender, System.EventArgs eventArgs)
		{
			RunAllTest();
		}

		/// <summary>
		/// Resetting ErrorsString and the list first keeps results of an earlier click out of this
		/// run, because the verifiers only ever append to both.
		/// </summary>
		private void RunAllTest()
		{
			// =============================================
			mdlCommonVars.ErrorsString = "";
			ListBoxResults.Items.Clear();

			// Test0's five integer checks are listed before Test1's checks; no other state links
			// the two.
			Test0();
			Test1();

			// =============================================
			// Print out errors if some and done
			if (mdlCommonVars.ErrorsString != "") {
				// A non-empty ErrorsString holds one block per failed test, separated by blank
				// lines, and is shown with no caption and a warning icon.
				System.Windows.Forms.MessageBox.Show(mdlCommonVars.ErrorsString, null, System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Warning);
			} else {
				System.Windows.Forms.MessageBox.Show("Congratulation:\r\n" + "\r\n" + "All Tests is Ok !!!", "VBto Converter Test", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Asterisk);
			}
		}

		// **************** TEST 0 INTEGER CONSTANTS  ********************
		//
		private void Test0()
		{
			// Each literal is compared with its decimal value, for example 0x111 = 256 + 16 + 1 =
			// 273 and octal 111 = 64 + 8 + 1 = 73; C# has no octal literal, so the octal cases
			// assign the decimal value directly.
			int iTestSet = 0;
			//
			iTestSet = 111;
			VerifyIntValues("Decimal 111", iTestSet, 111);
			//
			iTestSet = (int) 0x111;
			VerifyIntValues("Hex &H111", iTestSet, 273);
			//
			iTestSet = (int) 0xABC;
			VerifyIntValues("Hex &HABC", iTestSet, 2748);
			//
			iTestSet = 73;
			VerifyIntValues("Oct &O111", iTestSet, 73);
			//
			iTestSet = 83;
			VerifyIntValues("Oct &O123", iTestSet, 83);
		}

		// ************************* Test 1 **************************
		//
		const int c0 = 50;
		/// <summary>
		/// Second constant set follows VB types, with float for Single and decimal for Currency;
		/// these constants feed the pp field block and the Variant test.
		/// </summary>
		const int cI = 60;
		const int cL = 65;
		const float cF = (float) 60.1;
		const double cD = 70.1;
		const string cS = "80";
		const decimal cC = 169.95m;
		const bool cB = true;

		/// <summary>
		/// Fields written at the start of Test1; each group of assignments overwrites the group
		/// before it, so after the bool group ppI and ppL hold 1 from Convert.ToInt32(true).
		/// </summary>
		public int pp0 = 0;
		public int ppI = 0;
		public int ppL = 0;
		public float ppF = 0.0f;
		public double ppD = 0.0;
		public string ppS = "";
		public decimal ppC = (decimal) 0.0;
		private bool ppB = false;
		private byte ppY = 0x0;

		private void Test1()
		{
			// ============= Init Private Variables ===========
			pp0 = c0;
			// Convert.ToBoolean(60) is true because any non-zero number converts to true.
			ppI = cI;
			ppL = cI;
			ppF = (float) 60.0;
			ppD = 60.0;
			ppS = System.Convert.ToString(60);
			ppC = (decimal) 60.0;
			ppB = System.Convert.ToBoolean(60);

			// ============= Common Initialization ============
			ppI = cL;
			ppL = cL;
			ppF = (float) 65.0;
			ppD = 65.0;
			ppS = System.Convert.ToString(65);
			ppC = (decimal) 65.0;
			ppB = System.Convert.ToBoolean(65);

			// Convert.ToInt32 rounds rather than truncates: 60.1f gives 60 here and 70.1 gives 70
			// in the next group, and a value at exactly .5 goes to the even neighbour.
			ppI = System.Convert.ToInt32(cF);
			ppL = System.Convert.ToInt32(cF);
			ppF = cF;
			ppD = cF;
			ppS = System.Convert.ToString(cF);
			ppC = System.Convert.ToDecimal(cF);
			ppB = System.Convert.ToBoolean(cF);

			ppI = System.Convert.ToInt32(cD);
			ppL = System.Convert.ToInt32(cD);
			ppF = (float) 70.1;
			ppD = cD;
			ppS = System.Convert.ToString(cD);
			ppC = System.Convert.ToDecimal(cD);
			ppB = System.Convert.ToBoolean(cD);

			ppI = VBtoConverter.Round(cS);
			ppL = VBtoConverter.Round(cS);
			ppF = Convert.ToSingle(cS);
			ppD = Convert.ToDouble(cS);
			ppS = cS;
			ppC = Decimal.Parse(cS);
			ppB = VBtoConverter.CBool(cS);

			// An explicit decimal-to-int cast truncates toward zero, so 169.95m gives 169; ppD
			// takes the double constant ccC rather than the decimal cC.
			ppI = (int) cC;
			ppL = (int) cC;
			ppF = (float) cC;
			ppD = ccC;
			ppS = System.Convert.ToString(cC);
			ppC = cC;
			ppB = System.Convert.ToBoolean(cC);

			// For numeric targets Convert maps true to 1, and for string it gives "True".
			ppI = System.Convert.ToInt32(cB);
			ppL = System.Convert.ToInt32(cB);
			ppF = System.Convert.ToSingle(cB);
			ppD = System.Convert.ToDouble(cB);
			ppS = System.Convert.ToString(cB);
			ppC = System.Convert.ToDecimal(cB);
			ppB = cB;

			// =========== Local Variables ===============
			int i1 = 0;
			int i2 = 0;
			float f1 = 0.0f;
			double d1 = 0.0;
			string s1 = "";
			decimal c1 = (decimal) 0.0;
			bool b1 = false;

			// ============== VerifyValues ================
			// ============= Const Integer ================
			i1 = 11;
			i2 = 12;
			f1 = 13.0f;
			d1 = 14.0;
			c1 = (decimal) 11.0;
			s1 = System.Convert.ToString(15);
			b1 = System.Convert.ToBoolean(0);
			// Single expectations are passed as double, and VerifyValues accepts differences below
			// 0.001, which absorbs the error from widening a float.
			VerifyValues("= const Integer", i1, 11, i2, 12, f1, 13.0, d1, 14.0, c1, (decimal) 11.0, s1, "15", b1, false);

			// ============== Const Double A =============
			i1 = System.Convert.ToInt32(2.1);
			i2 = System.Convert.ToInt32(2.2);
			f1 = (float) 2.3;
			d1 = 2.4;
			c1 = (decimal) 2.49;
			s1 = System.Convert.ToString(2.5);
			b1 = System.Convert.ToBoolean(0.1);
			VerifyValues("= const Double A", i1, 2, i2, 2, f1, 2.3, d1, 2.4, c1, (decimal) 2.49, s1, "2.5", b1, true);

			// ============== Const Double B =============
			i1 = System.Convert.ToInt32(2.6);
			i2 = System.Convert.ToInt32(2.7);
			f1 = (float) 2.8;
			d1 = 2.9;
			c1 = (decimal) 10.01;
			s1 = System.Convert.ToString(2.99);
			b1 = System.Convert.ToBoolean(0.9);
			VerifyValues("= const Double B", i1, 3, i2, 3, f1, 2.8, d1, 2.9, c1, (decimal) 10.01, s1, "2.99", b1, true);

			// ============ Const -Double A ==============
			i1 = System.Convert.ToInt32(-(3.1));
			i2 = System.Convert.ToInt32(-(3.2));
			f1 = (float)(-(3.3));
			d1 = -(3.4);
			c1 = -(3.49m);
			s1 = System.Convert.ToString(-(3.5));
			b1 = System.Convert.ToBoolean(-(0.1));
			VerifyValues("= - const Double A", i1, -3, i2, -3, f1, -3.3, d1, -3.4, c1, (decimal) (-3.49), s1, "-3.5", b1, true);

			// ============ Const -Double B ==============
			i1 = System.Convert.ToInt32(-(3.6));
			i2 = System.Convert.ToInt32(-(3.7));
			f1 = (float)(-(3.8));
			d1 = -(3.9);
			c1 = -(3.92m);
			s1 = System.Convert.ToString(-(3.99));
			b1 = System.Convert.ToBoolean(-(0.9));
			VerifyValues("= - const Double B", i1, -4, i2, -4, f1, -3.8, d1, -3.9, c1, (decimal) (-3.92), s1, "-3.99", b1, true);

			// ============= Const String =================
			i1 = VBtoConverter.Round("31");
			i2 = VBtoConverter.Round("32");
			f1 = Convert.ToSingle("33");
			d1 = Convert.ToDouble("34");
			c1 = (decimal) 0.0;
			s1 = "35";
			b1 = VBtoConverter.CBool("True");
			VerifyValues("= const String", i1, 31, i2, 32, f1, 33.0, d1, 34.0, c1, (decimal) 0.0, s1, "35", b1, true);

			// ================= Integer ==================
			int iCI = 123;
			i1 = iCI;
			i2 = iCI;
			f1 = (float) iCI;
			d1 = (double) iCI;
			c1 = (decimal) iCI;
			s1 = System.Convert.ToString(iCI);
			// b1 comes from the string "False", not from iCI, and is expected to be false.
			b1 = VBtoConverter.CBool("False");
			VerifyValues("= Integer", i1, 123, i2, 123, f1, 123, d1, 123.0, c1, (decimal) 123, s1, System.Convert.ToString(123), b1, false);

			// =================== Long ===================
			int iCL = 456;
			i1 = iCL;
			i2 = iCL;
			f1 = (float) iCL;
			d1 = (double) iCL;
			c1 = (decimal) iCL;
			s1 = System.Convert.ToString(iCL);
			// Any non-zero integer converts to true.
			b1 = System.Convert.ToBoolean(iCL);
			VerifyValues("= Long", i1, 456, i2, 456, f1, 456, d1, 456.0, c1, (decimal) 456, s1, System.Convert.ToString(456), b1, true);

			// ================= Single 1 =================
			float fCF1 = (float) 456.123;
			i1 = System.Convert.ToInt32(fCF1);
			i2 = System.Convert.ToInt32(fCF1);
			f1 = fCF1;
			d1 = fCF1;
			c1 = Convert.ToDecimal(fCF1);
			s1 = System.Convert.ToString(fCF1);
			b1 = System.Convert.ToBoolean(fCF1);
			VerifyValues("= Single 1", i1, 456, i2, 456, f1, 456.123, d1, (double) 456.123, c1, Convert.ToDecimal(456.123), s1, System.Convert.ToString(456.123), b1, true);

			// ================= Single 2 =================
			fCF1 = (float) 456.789;
			i1 = System.Convert.ToInt32(fCF1);
			i2 = System.Convert.ToInt32(fCF1);
			f1 = fCF1;
			d1 = fCF1;
			c1 = Convert.ToDecimal(fCF1);
			s1 = System.Convert.ToString(fCF1);
			b1 = System.Convert.ToBoolean(fCF1);
			VerifyValues("= Single 2", i1, 457, i2, 457, f1, 456.789, d1, 456.789, c1, Convert.ToDecimal(456.789), s1, System.Convert.ToString(456.789), b1, true);

			// ================= Double 1 =================
			double dCD1 = -456.123;
			i1 = System.Convert.ToInt32(dCD1);
			i2 = System.Convert.ToInt32(dCD1);
			f1 = (float) dCD1;
			d1 = dCD1;
			c1 = Convert.ToDecimal(dCD1);
			s1 = System.Convert.ToString(dCD1);
			b1 = System.Convert.ToBoolean(dCD1 - dCD1);
			VerifyValues("= Double 1", i1, -456, i2, -456, f1,-456.123, d1,-456.123, c1, Convert.ToDecimal(-456.123), s1,System.Convert.ToString(-456.123), b1, false);

			// ================= Double 2 =================
			dCD1 = -(456.789);
			i1 = System.Convert.ToInt32(dCD1);
			i2 = System.Convert.ToInt32(dCD1);
			f1 = (float) dCD1;
			d1 = dCD1;
			c1 = Convert.ToDecimal(dCD1);
			s1 = System.Convert.ToString(dCD1);
			b1 = System.Convert.ToBoolean(dCD1);
			VerifyValues("= Double 2", i1, -457, i2, -457, f1, -456.789, d1, -456.789, c1, Convert.ToDecimal(-456.789), s1, System.Convert.ToString(-456.789), b1, true);

			// ================= String ===================
			string sCS = "";
			sCS = "91";
			// The string "91" is taken through every conversion path, and CBool on this numeric
			// string is expected to give true.
			i1 = VBtoConverter.Round(sCS);
			i2 = VBtoConverter.Round(sCS);
			f1 = Convert.ToSingle(sCS);
			d1 = Convert.ToDouble(sCS);
			c1 = Decimal.Parse(sCS);
			s1 = sCS;
			b1 = VBtoConverter.CBool(sCS);
			VerifyValues("= String", i1, 91, i2, 91, f1, 91.0, d1, 91.0, c1, (decimal) 91.0, s1, "91", b1, true);

			// ================= Variant ==================
			object vCV = null;
			vCV = cI;
			vCV = cL;
			vCV = cF;
			vCV = cD;
			vCV = cS;
			vCV = cC;
			vCV = cB;
			vCV = (int) 92;
			i1 = Convert.ToInt32(vCV);
			i2 = Convert.ToInt32(vCV);
			f1 = Convert.ToSingle(vCV);
			d1 = Convert.ToDouble(vCV);
			c1 = Convert.ToDecimal(vCV);
			s1 = Convert.ToString(vCV);
			b1 = Convert.ToBoolean(vCV);
			VerifyValues("= Variant", i1, 92, i2, 92, f1, 92, d1, 92, c1, (decimal) 92, s1, "92", b1, true);

			// ============== Val(String) =================
			sCS = "182";
			i1 = System.Convert.ToInt32(System.Convert.ToDouble(sCS));
			i2 = System.Convert.ToInt32(System.Convert.ToDouble(sCS));
			f1 = (float) (System.Convert.ToDouble(sCS));
			d1 = System.Convert.ToDouble(sCS);
			c1 = System.Convert.ToDecimal(System.Convert.ToDouble(sCS));
			s1 = System.Convert.ToString(System.Convert.ToDouble(sCS));
			b1 = System.Convert.ToBoolean(System.Convert.ToDouble(sCS));
			VerifyValues("= Val(String)", i1, 182, i2, 182, f1, 182, d1, 182, c1, (decimal) 182, s1, "182", b1, true);

			// ============= Cxxx(String) =================
			sCS = "18";
			// i1 passes through Convert.ToInt16 before widening to int, which throws
			// OverflowException outside -32768 to 32767.
			i1 = System.Convert.ToInt16(double.Parse(sCS));
			i2 = System.Convert.ToInt32(double.Parse(sCS));
			f1 = (float) (double.Parse(sCS));
			d1 = double.Parse(sCS);
			c1 = Decimal.Parse(sCS);
			s1 = sCS;
			b1 = VBtoConverter.CBool(sCS);
			VerifyValues("= Cxxx(String)", i1, 18, i2, 18, f1, 18, d1, 18, c1, (decimal) 18, s1, "18", b1, true);

			// ============= Cxxx(Single) =================
			i1 = System.Convert.ToInt16(19.1);
			i2 = System.Convert.ToInt32(19.2);
			f1 = System.Convert.ToSingle(19.3);
			d1 = System.Convert.ToDouble(19.4);
			c1 = System.Convert.ToDecimal(19.5);
			s1 = "19.6";
			b1 = VBtoConverter.CBool(0);
			VerifyValues("= Cxxx(19.1)", i1, 19, i2, 19, f1, 19.3, d1, 19.4, c1, System.Convert.ToDecimal(19.5), s1, "19.6", b1, false);

			// ============= Cxxx(Single) =================
			i1 = System.Convert.ToInt16(19.6);
			i2 = System.Convert.ToInt32(19.7);
			f1 = System.Convert.ToSingle(19.8);
			d1 = System.Convert.ToDouble(19.9);
			c1 = System.Convert.ToDecimal(19.91);
			s1 = "19.92";
			b1 = VBtoConverter.CBool(19.9);
			VerifyValues("= Cxxx(19.6)", i1, 20, i2, 20, f1, 19.8, d1, 19.9, c1, System.Convert.ToDecimal(19.91), s1, "19.92", b1, true);

			// ============= Cxxx(-Single) ================
			i1 = System.Convert.ToInt16(-19.1);
			i2 = System.Convert.ToInt32(-19.2);
			f1 = System.Convert.ToSingle(-19.3);
			d1 = System.Convert.ToDouble(-19.4);
			c1 = System.Convert.ToDecimal(-19.49);
			s1 = "-19.5";
			b1 = VBtoConverter.CBool(-19.5);
			VerifyValues("= Cxxx(-19.1)", i1, -19, i2, -19, f1, -19.3, d1, -19.4, c1, System.Convert.ToDecimal(-19.49), s1, "-19.5", b1, true);

			// ============= Cxxx(-Single) ================
			i1 = System.Convert.ToInt16(-19.6);
			i2 = System.Convert.ToInt32(-19.7);
			f1 = System.Convert.ToSingle(-19.8);
			d1 = System.Convert.ToDouble(-19.9);
			c1 = System.Convert.ToDecimal(-19.91);
			s1 = "-19.9";
			b1 = VBtoConverter.CBool(-19.9);
			VerifyValues("= Cxxx(-19.6)", i1, -20, i2, -20, f1, -19.8, d1, -19.9, c1, System.Convert.ToDecimal(-19.91), s1, "-19.9", b1, true);

			// ================= Int(121) =================
			i1 = 121;
			i2 = 100 + (int) Conversion.Int(21.1);
			f1 = (float) (100 + (int) Conversion.Int(21.3));
			d1 = 100 + Conversion.Int(21.6);
			c1 = 100 + (decimal) Conversion.Int(21.7);
			s1 = System.Convert.ToString(100 + Conversion.Int(21.8));
			b1 = VBtoConverter.CBool("true");
			VerifyValues("= Int(121)", i1, 121, i2, 121, f1, (float) 121, d1, (double) 121, c1, (decimal) 121, s1, System.Convert.ToString(121), b1, true);

			// ================= Int(-121) ================
			i1 = -121;
			i2 = -100 + (int) Conversion.Int(-21.1);
			f1 = (float) (-100 + Conversion.Int(-21.3));
			d1 = -100 + Conversion.Int(-21.6);
			c1 = -100 + (decimal) Conversion.Int(-21.7);
			s1 = System.Convert.ToString(-100 + Conversion.Int(-21.8));
			b1 = VBtoConverter.CBool("false");
			VerifyValues("= Int(-121)", i1, -121, i2, -122, f1, (float) -122, d1, (double) -122, c1, (decimal) -122, s1, System.Convert.ToString(-122), b1, false);

			// ================= Fix(231) =================
			i1 = 200 + VBtoConverter.Fix(31.0);
			i2 = (int) ((double)200 + Conversion.Fix(31.1));
			f1 = (float) (System.Convert.ToInt32(200.0) + Conversion.Fix((float) 31.3));
			d1 = (double) System.Convert.ToInt32(200.0) + Conversion.Fix((float) 31.6);
			c1 = (decimal) System.Convert.ToInt32(200.0) + (decimal) Conversion.Fix((float) 31.8);
			s1 = System.Convert.ToString(200.0 + Conversion.Fix((float) 31.9));
			b1 = VBtoConverter.CBool("fALSE");
			VerifyValues("= Fix(231)", i1, 231, i2, 231, f1, 231, d1, 231, c1, (decimal) 231, s1, System.Convert.ToString(231), b1, false);

			// ================= Fix(-131) ================
			i1 = -200 + VBtoConverter.Fix(-31.0);
			i2 = -200 + VBtoConverter.Fix(-31.1);
			f1 = (float) (-200 + Conversion.Fix((float) (-31.3)));
			d1 = -200 + Conversion.Fix((float) (-31.6));
			c1 = -200 + (decimal) Conversion.Fix((float) (-31.8));
			s1 = System.Convert.ToString(-200 + Conversion.Fix((float) (-31.9)));
			b1 = VBtoConverter.CBool("tRUE");
			VerifyValues("= Fix(-31)", i1, -231, i2, -231, f1, -231, d1, -231, c1, (decimal) -231, s1, System.Convert.ToString(-231), b1, true);

			// ================ Round(41) =================
			i1 = 300 + VBtoConverter.Round(41.0);
			i2 = 300 + VBtoConverter.Round(41.1);
			f1 = (float) (300 + VBtoConverter.Round(41.3));
			d1 = 300 + VBtoConverter.Round(41.6);
			c1 = 300 + (decimal) Conversion.Int(41.8 + 0.5);
			s1 = System.Convert.ToString(300 + Conversion.Int(41.9 + 0.5));
			b1 = VBtoConverter.CBool("false");
			VerifyValues("= Round(41)", i1, 341, i2, 341, f1, 341, d1, 342, c1, (decimal) 342, s1, System.Convert.ToString(342), b1, false);

			// ============== Round(-41.1) ================
			i1 = -300 + VBtoConverter.Round(-41.0);
			i2 = -300 + VBtoConverter.Round(-41.1);
			f1 = (float) (-300 + VBtoConverter.Round(-41.3));
			d1 = -300 + VBtoConverter.Round(-41.6);
			c1 = -300 + VBtoConverter.Round(-41.8);
			s1 = System.Convert.ToString(-300 + VBtoConverter.Round(-41.9));
			b1 = VBtoConverter.CBool("TRUE");
			VerifyValues("= Round(41.1)", i1, -341, i2, -341, f1, -341, d1, -342, c1, (decimal) -342, s1, System.Convert.ToString(-342), b1, true);

			// ================= Str(123) =================
			int iR1 = 101;
			int iR2 = 102;
			float fR1 = (float) 103.45;
			double dR1 = 104.56;
			// Conversion.Str puts a space before non-negative numbers and a minus sign before
			// negative ones, so 12 gives " 12" and -12 gives "-12".
			s1 = Conversion.Str(12);
			VerifyStrValues("Str(const Integer)", s1, " 12");
			s1 = Conversion.Str(-(12));
			VerifyStrValues("Str(const Integer)", s1, "-12");
			s1 = Conversion.Str(12.34);
			VerifyStrValues("Str(const Double)", s1, " 12.34");
			s1 = Conversion.Str(-(12.34));
			VerifyStrValues("Str(const Double)", s1, "-12.34");
			s1 = Conversion.Str(12.34);
			VerifyStrValues("Str(const Double)", s1, " 12.34");
			s1 = Conversion.Str(iR1);
			VerifyStrValues("Str(Integer)", s1, " 101");
			s1 = Conversion.Str(iR1 + 1 - 1);
			VerifyStrValues("Str(Integer)", s1, " 101");
			s1 = Conversion.Str(iR2);
			VerifyStrValues("Str(Double)", s1, " 102");
			s1 = Conversion.Str(fR1);
			VerifyStrValues("Str(Double)", s1, " 103.45");
			s1 = Conversion.Str(dR1);
			VerifyStrValues("Str(Double)", s1, " 104.56");
			b1 = true;
			// The boolean is formatted by VBtoConverter.ConversionStr and is expected to follow
			// the same leading-space rule: " True" and " False".
			s1 = VBtoConverter.ConversionStr(b1);
			VerifyStrValues("Str(Boolean)", s1, " True");
			b1 = false;
			s1 = VBtoConverter.ConversionStr(b1);
			VerifyStrValues("Str(Boolean)", s1, " False");

			// =================== Format =================
			s1 = 12.ToString();
			VerifyStrValues("Format(const Integer)", s1, "12");
			// Expected outputs: "#000" zero-pads 12 to "012", and "#0.0" keeps one decimal,
			// turning 12.34 into "12.3".
			s1 = VBtoConverter.vbFormat(12, "#0");
			VerifyStrValues("Format(const Integer)", s1, "12");
			s1 = VBtoConverter.vbFormat(12, "#000");
			VerifyStrValues("Format(const Integer)", s1, "012");
			s1 = 12.34.ToString();
			VerifyStrValues("Format(12.34)", s1, "12.34");
			s1 = VBtoConverter.vbFormat(12.34, "#0.0");
			VerifyStrValues("Format(12.34, \"#0.0\")", s1, "12.3");
			s1 = VBtoConverter.vbFormat(12.34, "#0.00");
			VerifyStrValues("Format(12.34, \"#0.00\")", s1, "12.34");
			s1 = VBtoConverter.vbFormat(12.34, "#000.000");
			VerifyStrValues("Format(12.34, \"#000.000\")", s1, "012.340");
			s1 = iR1.ToString();
			VerifyStrValues("Format(Integer)", s1, "101");
			s1 = iR2.ToString();
			VerifyStrValues("Format(Long)", s1, "102");
			s1 = fR1.ToString();
			VerifyStrValues("Format(Single)", s1, "103.45");
			s1 = dR1.ToString();
			VerifyStrValues("Format(Double)", s1, "104.56");

			// ================== Space ===================
			s1 = Strings.Space(3);
			VerifyStrValues("Space(3)", s1, "   ");

			// ================= String$ ==================
			s1 = Strings.StrDup(3, "!?");
			VerifyStrValues("String(3, \"!?\")", s1, "!!!");

			// ================== Hex$ ====================
			s1 = System.Convert.ToString(System.Convert.ToInt16(33), 16).ToUpper();
			VerifyStrValues("Hex(33)", s1, "21");
			s1 = System.Convert.ToString(System.Convert.ToInt16(33), 8).ToUpper();
			VerifyStrValues("Oct(33)", s1, "41");
		}

		/// <summary>
		/// Compares seven computed and expected pairs. Integers and booleans must match exactly,
		/// strings must match through HaveDiffs, and single, double and currency values pass if
		/// they differ by less than 0.001. Each failure adds a line through AddErrLine. Every call
		/// adds exactly one Ok or Error line to the list box, and a failure also appends a "Test
		/// "name":" block to ErrorsString.
		/// </summary>
		private void VerifyValues(string TestName, int pI, int vI, int pL, int vL, double pF, double vF, double pD, double vD, decimal pC, decimal vC, string pS, string vS, bool pB, bool vB)
		{
			// Local and Public Variables
			string ErrorString = "";

			// Verify values and create message
			ErrorString = "";

			if (pI != vI) {
				ErrorString = AddErrLine(ErrorString, "Integer", System.Convert.ToString(pI), System.Convert.ToString(vI));
			}
			if (pL != vL) {
				ErrorString = AddErrLine(ErrorString, "Long", System.Convert.ToString(pL), System.Convert.ToString(vL));
			}
			double ff = 0.0;
			if (pF != vF) {
				// Absolute difference, for example float 456.123 against double 456.123 is about
				// 0.00002, below 0.001, so no error line is added.
				ff = (double) (pF - vF);
				if (ff < 0.0) {
					ff = -ff;
				}
				if (ff >= 0.001) {
					ErrorString = AddErrLine(ErrorString, "Single", System.Convert.ToString(pF), System.Convert.ToString(vF));
				}
			}
			if (pD != vD) {
				ff = (double) (pD - vD);
				if (ff < 0.0) {
					ff = -ff;
				}
				if (ff >= 0.001) {
					ErrorString = AddErrLine(ErrorString, "Double", System.Convert.ToString(pD), System.Convert.ToString(vD));
				}
			}
			if (pC != vC) {
				// Decimals are compared as doubles, so the same 0.001 tolerance applies to
				// currency.
				ff = System.Convert.ToDouble(pC) - System.Convert.ToDouble(vC);
				if (ff < 0.0) {
					ff = -ff;
				}
				if (ff >= 0.001) {
					ErrorString = AddErrLine(ErrorString, "Currency", System.Convert.ToString(pC), System.Convert.ToString(vC));
				}
			}
			if (HaveDiffs(pS, vS)) {
				ErrorString = AddErrLine(ErrorString, "String", pS, vS);
			}
			if (pB != vB) {
				ErrorString = AddErrLine(ErrorString, "Boolean", VBtoConverter.ConversionStr(pB), VBtoConverter.ConversionStr(vB));
			}
			if (ErrorString == "") {
				ListBoxResults.Items.Add("Ok on test \"" + TestName + "\"");
			} else {
				ListBoxResults.Items.Add("Error on test \"" + TestName + "\"");
				// A blank line separates this block from any earlier block; the first block gets
				// no leading separator.
				if (mdlCommonVars.ErrorsString != "") {
					mdlCommonVars.ErrorsString += "\r\n\r\n";
				}
				mdlCommonVars.ErrorsString = mdlCommonVars.ErrorsString + "Test \"" + TestName + "\":" + ErrorString;
			}
		}

		/// <summary>
		/// Integer-only check used by Test0; on failure the list line also shows both values
		/// through Conversion.Str, so non-negative numbers appear with a leading space.
		/// </summary>
		private void VerifyIntValues(string TestName, int pI, int vI)
		{
			if (pI != vI) {
				string ErrorString = "";
				ErrorString = "";
				ErrorString = AddErrLine(ErrorString, "Integer", Conversion.Str(pI), Conversion.Str(vI));
				if (mdlCommonVars.ErrorsString != "") {
					mdlCommonVars.ErrorsString += "\r\n\r\n";
				}
				mdlCommonVars.ErrorsString = mdlCommonVars.ErrorsString + "Test \"" + TestName + "\":" + ErrorString;
				ListBoxResults.Items.Add("Error on test \"" + TestName + "\"   " + Conversion.Str(pI) + " <> " + Conversion.Str(vI));
			} else {
				ListBoxResults.Items.Add("Ok on test \"" + TestName + "\"");
			}
		}

		/// <summary>
		/// String check used for the Str, Format, Space, StrDup, Hex and Oct results; it records
		/// failures in the same way as VerifyValues, but for the single String comparison only.
		/// </summary>
		private void VerifyStrValues(string TestName, string pS, string vS)
		{
			if (HaveDiffs(pS, vS)) {
				ListBoxResults.Items.Add("Error on test \"" + TestName + "\"");
				string ErrorString = AddErrLine("", "String", pS, vS);
				if (mdlCommonVars.ErrorsString != "") {
					mdlCommonVars.ErrorsString += "\r\n\r\n";
				}
				mdlCommonVars.ErrorsString = mdlCommonVars.ErrorsString + "Test \"" + TestName + "\":" + ErrorString;
			} else {
				ListBoxResults.Items.Add("Ok on test \"" + TestName + "\"");
			}
		}

		/// <summary>
		/// Returns false for equal strings and true for strings of different lengths. For equal
		/// lengths it walks positions 1 to Length with 1-based Strings.Mid, so "2,5" against "2.5"
		/// is no difference while "2x5" against "2.5" is. If exactly one argument is null, the
		/// Length check throws NullReferenceException.
		/// </summary>
		private bool HaveDiffs(string pS, string vS)
		{
			bool HaveDiffsRet = false;
			// for test conversions cDate()
			if (pS == vS) {
				HaveDiffsRet = false;
				return HaveDiffsRet;
			}
			if (pS.Length != vS.Length) {
				HaveDiffsRet = true;
				return HaveDiffsRet;
			}
			HaveDiffsRet = false;
			int i = 0;
			string ps1 = "";
			string vs1 = "";
			for (i = 1; i <= pS.Length; i++) {
				ps1 = Strings.Mid(pS, i, 1);
				vs1 = Strings.Mid(vS, i, 1);
				if (ps1 != vs1) {
					//For number convertions
					if (((ps1 != ".") && (ps1 != ",")) || ((vs1 != ".") && (vs1 != ","))) {
						HaveDiffsRet = true;
						return HaveDiffsRet;
					}
				}
			}
			return HaveDiffsRet;
		}

		/// <summary>
		/// Returns S with one more line that starts with CRLF, so the first line sits under the
		/// "Test "name":" header; string values are quoted so that leading or trailing spaces stay
		/// visible.
		/// </summary>
		private string AddErrLine(string S, string sType, string pS, string vS)
		{
			string AddErrLineRet = "";
			if (sType == "String") {
				AddErrLineRet = S + "\r\nError on compare " + sType + ":  \"" + pS + "\" <> \"" + vS + "\"";
			} else {
				AddErrLineRet = S + "\r\nError on compare " + sType + ":    " + pS + "   <>   " + vS;
			}
			return AddErrLineRet;
		}
	}
}
