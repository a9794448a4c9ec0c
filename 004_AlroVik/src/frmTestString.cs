/*
 * Applies one Visual Basic string function, chosen from a drop-down list, to the source text and
 * shows the result in six kinds of control at once. Any change to the source, the action or either
 * parameter box runs ActionText, which calls GetNewString and copies its result out. The parameter
 * boxes are shared between actions, so their text is kept in strStart, strLength and strFind. The
 * action handler relabels the boxes and reloads the matching field. The Load handler checks a few
 * literal and LSet/RSet results, then sets the default source text and parameter values.
 */
using System;
using System.Drawing;
using System.Windows.Forms;
using Microsoft.VisualBasic;
using VB = Microsoft.VisualBasic;
using Microsoft.VisualBasic.Compatibility;

namespace AlroVik
{
    public class frmTestString
        : System.Windows.Forms.Form
    {
        public System.Windows.Forms.TextBox TextParam2;
        public System.Windows.Forms.TextBox TextParam1;
        public System.Windows.Forms.GroupBox FrameResultText;
        public System.Windows.Forms.Button CommandResultText;
        public System.Windows.Forms.RadioButton OptionResultText;
        public System.Windows.Forms.CheckBox CheckResultText;
        public System.Windows.Forms.TextBox TextResultText;
        public System.Windows.Forms.Label LabelResultText;
        public System.Windows.Forms.ComboBox ComboBoxActionText;
        public System.Windows.Forms.TextBox TextSource;
        public System.Windows.Forms.Label Label3;
        public System.Windows.Forms.Label LabelParam2;
        public System.Windows.Forms.Label LabelParam1;
        public System.Windows.Forms.Label Label2;
        public System.Windows.Forms.Label LabelSource;

        private System.ComponentModel.IContainer components;

        /// <summary>
        /// Returns the result for the action in ComboBoxActionText and reads its parameters from
        /// strStart, strLength and strFind. A bad parameter returns an error message instead, and
        /// an action that matches no branch, such as an empty selection, gives an empty string.
        /// </summary>
        string GetNewString(string S)
		{
			string strGetNewString = "";
			//select case is String
			string strSelectCase1 = "";
			int n;
			int lngVar;
			if ((Convert.ToString(ComboBoxActionText.Text) == "Copy")) {
				strGetNewString = S;
			} else {
				strSelectCase1 = ComboBoxActionText.Text;
				if (Convert.ToString(strSelectCase1) == "UCase") {
					strGetNewString = S.ToUpper();
				};
				// UCase is already set above; this empty branch only stops the rest of the chain
				// from overwriting it.
				if (Convert.ToString(strSelectCase1) == "UCase") {
					//do nothing
				} else if (Convert.ToString(strSelectCase1) == "LCase") {
					strGetNewString = S.ToLower();
				} else if (Convert.ToString(strSelectCase1) == "StrReverse") {
					strGetNewString = Strings.StrReverse(S);
				} else if ((Convert.ToString(ComboBoxActionText.Text) == "Trim")) {
					strGetNewString = Strings.Trim(S);
				} else if (Convert.ToString(strSelectCase1) == "LTrim") {
					strGetNewString = Strings.LTrim(S);
				} else if (Convert.ToString(strSelectCase1) == "RTrim") {
					strGetNewString = Strings.RTrim(S);
				} else if (Convert.ToString(strSelectCase1) == "Mid") {
					if (! Information.IsNumeric(strStart) || Math.Abs(double.Parse(strStart)) > int.MaxValue) {
						strGetNewString = "Inavlid \"Start\"";
						return strGetNewString;
					};
					// Convert.ToInt32 rounds to the nearest integer, with ties going to the even
					// one, so "2.5" becomes 2 and "3.5" becomes 4.
					n = Convert.ToInt32(double.Parse(strStart));
					if (n <= 0) {
						strGetNewString = "Inavlid \"Start\"";
						return strGetNewString;
					};
					// An empty or non-numeric Length, or one beyond the Int32 range, makes Mid take
					// everything from Start to the end.
					if (Information.IsNumeric(strLength) && Math.Abs(double.Parse(strLength)) <= int.MaxValue) {
						lngVar = Convert.ToInt32(double.Parse(strLength));
						if (lngVar < 0) {
							strGetNewString = "Inavlid \"Start\"";
							return strGetNewString;
						};
						// With the defaults set in Load, Mid of "  Text Any Text 1234567890 !  "
						// from 9 for 6 gives "ny Tex".
						strGetNewString = Strings.Mid(S, n, lngVar);
					} else {
						strGetNewString = Strings.Mid(S, n);
					};
				} else if (Convert.ToString(strSelectCase1) == "Left" || Convert.ToString(strSelectCase1) == "Right" || Convert.ToString(strSelectCase1) == "Space" || Convert.ToString(strSelectCase1) == "Hex" || Convert.ToString(strSelectCase1) == "Oct" || Convert.ToString(strSelectCase1) == "String") {
					// Left, Right, Space, Hex, Oct and String all read a non-negative whole number
					// from strLength, so they share this check.
					if (! Information.IsNumeric(strLength) || Math.Abs(double.Parse(strLength)) > int.MaxValue) {
						strGetNewString = "Inavlid \"Length\"";
						return strGetNewString;
					};
					lngVar = Convert.ToInt32(double.Parse(strLength));
					if (lngVar < 0) {
						strGetNewString = "Inavlid \"Length\"";
						return strGetNewString;
					};
					if (Convert.ToString(strSelectCase1) == "Right") {
						strGetNewString = Strings.Right(S, lngVar);
					};
					if (Convert.ToString(strSelectCase1) == "Left") {
						strGetNewString = Strings.Left(S, lngVar);
					};
					if (Convert.ToString(strSelectCase1) == "Space") {
						strGetNewString = "Space(" + lngVar.ToString() + ") = \"" + Strings.Space(lngVar) + "\"";
					};
					if (Convert.ToString(strSelectCase1) == "String") {
						// StrDup repeats the first character of S, so S "ab" with length 3 gives
						// "aaa".
						strGetNewString = "String(" + lngVar.ToString() + ", \"" + S + "\") = \"" + Strings.StrDup(lngVar, S) + "\"";
					};
					if (Convert.ToString(strSelectCase1) == "Hex") {
						// lngVar is written in base 16 in upper case, so 255 gives "FF".
						strGetNewString = "Hex(" + lngVar.ToString() + ") = " + Convert.ToString(Convert.ToInt32(lngVar), 16).ToUpper();
					};
					if (Convert.ToString(strSelectCase1) == "Oct") {
						// 8 gives "10".
						strGetNewString = "Oct(" + lngVar.ToString() + ") = " + Convert.ToString(Convert.ToInt32(lngVar), 8).ToUpper();
					}
				} else if (Convert.ToString(strSelectCase1) == "Asc") {
					// Takes no length. Needs at least one source character. The result is its
					// UTF-16 code, and Str puts a space before non-negative numbers, so "A" gives
					// " 65".
					if (S.Length == 0) {
						strGetNewString = "Invalid \"Source text\"";
						return strGetNewString;
					};
					strGetNewString = "Asc(\"" + S + "\") = " + Conversion.Str(Convert.ToInt32(S[0]));
				} else if (Convert.ToString(strSelectCase1) == "InStr" || Convert.ToString(strSelectCase1) == "InStrRev") {
					int intPos = 0;
					if (! Information.IsNumeric(strStart) || Math.Abs(double.Parse(strStart)) > int.MaxValue) {
						strGetNewString = "Inavlid \"Start\"";
						return strGetNewString;
					};
					n = Convert.ToInt32(double.Parse(strStart));
					if (n <= 0) {
						strGetNewString = "Inavlid \"Start\"";
						return strGetNewString;
					};
					if (Convert.ToString(strSelectCase1) == "InStr") {
						intPos = Strings.InStr(S, strFind, Microsoft.VisualBasic.CompareMethod.Text);
						intPos = Strings.InStr(n, S, strFind, Microsoft.VisualBasic.CompareMethod.Binary);
						// Each call overwrites intPos, so the shown position comes from this last
						// one: a case-insensitive search from Start that gives the 1-based match
						// position, or 0 when there is no match. With the defaults, "xt" from 9
						// gives 14.
						intPos = Strings.InStr(n, S, strFind, Microsoft.VisualBasic.CompareMethod.Text);
					} else {
						//InStrRev
						intPos = Strings.InStrRev(S, strFind, -1, Microsoft.VisualBasic.CompareMethod.Text);
						intPos = Strings.InStrRev(S, strFind, n, Microsoft.VisualBasic.CompareMethod.Text);
						// Only this last call counts; it searches backwards from Start, so the
						// defaults find the "xt" at 5.
						intPos = Strings.InStrRev(S, strFind, n, Microsoft.VisualBasic.CompareMethod.Text);
					}
					// Str puts a space before non-negative numbers, so this reads "pos = 14".
					strGetNewString = "pos =" + Conversion.Str(intPos);
				} else if (Convert.ToString(strSelectCase1) == "Len") {
					int intLen = 0;
					intLen = S.Length;
					// Leading and trailing spaces count, so the default source gives a length of
					// 30.
					strGetNewString = "Len(\"" + S + "\")=" + Conversion.Str(intLen);
				};
			};
			return strGetNewString;
		}

		/// <summary>
		/// Writes the same text to a group box caption, text box, label, check box, radio button
		/// and button, so one result shows in each kind of control.
		/// </summary>
		void ActionText()
		{
			string strResult = "";
			strResult = GetNewString(TextSource.Text);
			FrameResultText.Text = strResult;
			TextResultText.Text = strResult;
			LabelResultText.Text = strResult;
			CheckResultText.Text = strResult;
			OptionResultText.Text = strResult;
			CommandResultText.Text = strResult;
		}

		/// <summary>
		/// Only actions that take Start copy the box into strStart; the result is recomputed either
		/// way.
		/// </summary>
		private void TextParam1_TextChanged(System.Object eventSender, System.EventArgs eventArgs)
		{
			string strTemp = "";
			strTemp = ComboBoxActionText.Text;
			if (strTemp == "Mid" || strTemp == "InStr" || strTemp == "InStrRev") {
				strStart = TextParam1.Text;
			};
			ActionText();
		}

		/// <summary>
		/// TextParam2 holds Length for some actions and the find text for InStr and InStrRev, so
		/// its text goes to the field for the current action.
		/// </summary>
		private void TextParam2_TextChanged(System.Object eventSender, System.EventArgs eventArgs)
		{
			string strTemp = "";
			strTemp = ComboBoxActionText.Text;
			if (strTemp == "Mid" || strTemp == "Left" || strTemp == "Right" || strTemp == "Space" || strTemp == "Hex" || strTemp == "Oct" || strTemp == "String") {
				strLength = TextParam2.Text;
			};
			if (strTemp == "InStr" || strTemp == "InStrRev") {
				strFind = TextParam2.Text;
			};
			ActionText();
		}

		private void TextSource_TextChanged(System.Object eventSender, System.EventArgs eventArgs)
		{
			ActionText();
		}

		/// <summary>
		/// Setting a parameter box from its stored field can fire its TextChanged handler, which
		/// writes the same value back because the new action is already selected. Space, Hex and
		/// Oct ignore the source text, so it is hidden for them.
		/// </summary>
		private void ComboBoxActionText_SelectedIndexChanged(System.Object eventSender, System.EventArgs eventArgs)
		{
			string strTemp = "";
			strTemp = ComboBoxActionText.Text;
			TextSource.Visible = (strTemp != "Space" && strTemp != "Hex" && strTemp != "Oct");
			LabelSource.Visible = TextSource.Visible;

			if (strTemp == "Mid") {
				LabelParam1.Text = "Start:";
				TextParam1.Text = strStart;
				LabelParam2.Text = "Length (or empty):";
				TextParam2.Text = strLength;
				LabelParam1.Visible = true;
				TextParam1.Visible = true;
				LabelParam2.Visible = true;
				TextParam2.Visible = true;
				TextParam1.Focus();
			} else if (strTemp == "Left" || strTemp == "Right" || strTemp == "Space" || strTemp == "String") {
				LabelParam1.Visible = false;
				TextParam1.Visible = false;
				LabelParam2.Text = "Length:";
				TextParam2.Text = strLength;
				LabelParam2.Visible = true;
				TextParam2.Visible = true;
				TextParam2.Focus();
			} else if (strTemp == "InStr" || strTemp == "InStrRev") {
				LabelParam1.Text = "Start:";
				TextParam1.Text = strStart;
				LabelParam2.Text = "Find string:";
				TextParam2.Text = strFind;
				LabelParam1.Visible = true;
				TextParam1.Visible = true;
				LabelParam2.Visible = true;
				TextParam2.Visible = true;
				TextParam2.Focus();
			} else if (strTemp == "Hex" || strTemp == "Oct") {
				LabelParam2.Text = "Number:";
				TextParam2.Text = strLength;
				LabelParam1.Visible = false;
				TextParam1.Visible = false;
				LabelParam2.Visible = true;
				TextParam2.Visible = true;
				TextParam2.Focus();
			} else {
                TextSource.Focus();
				LabelParam1.Visible = false;
				TextParam1.Visible = false;
				LabelParam2.Visible = false;
				TextParam2.Visible = false;
			};
			ActionText();
		}
		/// <summary>
		/// Parameter text is kept by meaning rather than by box, so switching actions restores what
		/// was last entered for Start, Length and Find.
		/// </summary>
		private string strStart;
		private string strLength;
		private string strFind;

        public frmTestString()
        {
            InitializeComponent();
            if (_InstancePtr == null && Application.OpenForms.Count == 0)
                _InstancePtr = this;
        }

        //NOTE: The following procedure is required by the Windows Form Designer
        //It can be modified using the Windows Form Designer.  
        //Do not modify it using the code editor.
        static protected frmTestString _InstancePtr;
        public static frmTestString InstancePtr
        {
            get
            {
                if (_InstancePtr == null)
                    _InstancePtr = new frmTestString();
                return _InstancePtr;
            }
        }
        /// <summary>
        /// Clearing the shared reference makes the next InstancePtr call build a new form instead
        /// of handing out a disposed one.
        /// </summary>
        protected override void Dispose(bool disposing)
        {
            if (_InstancePtr == this)
                _InstancePtr = null;
            if (disposing)
            {
                if (!(components == null))
                    components.Dispose();
            }
            base.Dispose(disposing);
        }
        /// <summary>
        /// The action list is a DropDownList, so once something is selected the combo's Text is one
        /// of the listed names. The initial source text is the literal that frmTestString_Load
        /// checks.
        /// </summary>
        private void InitializeComponent()
        {
            System.Resources.ResourceManager resources = new System.Resources.ResourceManager(typeof(frmTestString));
            this.TextParam2 = new System.Windows.Forms.TextBox();
            this.TextParam1 = new System.Windows.Forms.TextBox();
            this.FrameResultText = new System.Windows.Forms.GroupBox();
            this.CommandResultText = new System.Windows.Forms.Button();
            this.OptionResultText = new System.Windows.Forms.RadioButton();
            this.CheckResultText = new System.Windows.Forms.CheckBox();
            this.TextResultText = new System.Windows.Forms.TextBox();
            this.LabelResultText = new System.Windows.Forms.Label();
            this.ComboBoxActionText = new System.Windows.Forms.ComboBox();
            this.TextSource = new System.Windows.Forms.TextBox();
            this.Label3 = new System.Windows.Forms.Label();
            this.LabelParam2 = new System.Windows.Forms.Label();
            this.LabelParam1 = new System.Windows.Forms.Label();
            this.Label2 = new System.Windows.Forms.Label();
            this.LabelSource = new System.Windows.Forms.Label();
            this.SuspendLayout();
            //
            //TextParam2
            //
            this.TextParam2.BackColor = System.Drawing.SystemColors.Window;
            this.TextParam2.ForeColor = System.Drawing.SystemColors.WindowText;
            this.TextParam2.Location = new System.Drawing.Point(324, 108);
            this.TextParam2.Name = "TextParam2";
            this.TextParam2.Size = new System.Drawing.Size(106, 19);
            this.TextParam2.TabIndex = 3;
            this.TextParam2.Text = "";
            this.TextParam2.Visible = false;
            this.TextParam2.TextChanged += new System.EventHandler(this.TextParam2_TextChanged);
            //
            //TextParam1
            //
            this.TextParam1.BackColor = System.Drawing.SystemColors.Window;
            this.TextParam1.ForeColor = System.Drawing.SystemColors.WindowText;
            this.TextParam1.Location = new System.Drawing.Point(89, 108);
            this.TextParam1.Name = "TextParam1";
            this.TextParam1.Size = new System.Drawing.Size(58, 19);
            this.TextParam1.TabIndex = 2;
            this.TextParam1.Text = "";
            this.TextParam1.Visible = false;
            this.TextParam1.TextChanged += new System.EventHandler(this.TextParam1_TextChanged);
            //
            //FrameResultText
            //
            this.FrameResultText.BackColor = System.Drawing.SystemColors.Control;
            this.FrameResultText.Controls.Add(this.CommandResultText);
            this.FrameResultText.Controls.Add(this.OptionResultText);
            this.FrameResultText.Controls.Add(this.CheckResultText);
            this.FrameResultText.Controls.Add(this.TextResultText);
            this.FrameResultText.Controls.Add(this.LabelResultText);
            this.FrameResultText.ForeColor = System.Drawing.SystemColors.ControlText;
            this.FrameResultText.Location = new System.Drawing.Point(8, 146);
            this.FrameResultText.Name = "FrameResultText";
            this.FrameResultText.Size = new System.Drawing.Size(422, 147);
            this.FrameResultText.TabIndex = 4;
            this.FrameResultText.Text = "Result";
            //
            //CommandResultText
            //
            this.CommandResultText.BackColor = System.Drawing.SystemColors.Control;
            this.CommandResultText.ForeColor = System.Drawing.SystemColors.ControlText;
            this.CommandResultText.Location = new System.Drawing.Point(7, 108);
            this.CommandResultText.Name = "CommandResultText";
            this.CommandResultText.Size = new System.Drawing.Size(406, 21);
            this.CommandResultText.TabIndex = 11;
            this.CommandResultText.Text = "";
            //
            //OptionResultText
            //
            this.OptionResultText.BackColor = System.Drawing.SystemColors.Control;
            this.OptionResultText.Enabled = false;
            this.OptionResultText.ForeColor = System.Drawing.SystemColors.ControlText;
            this.OptionResultText.Location = new System.Drawing.Point(7, 90);
            this.OptionResultText.Name = "OptionResultText";
            this.OptionResultText.Size = new System.Drawing.Size(406, 17);
            this.OptionResultText.TabIndex = 10;
            this.OptionResultText.Text = "";
            //
            //CheckResultText
            //
            this.CheckResultText.BackColor = System.Drawing.SystemColors.Control;
            this.CheckResultText.Enabled = false;
            this.CheckResultText.ForeColor = System.Drawing.SystemColors.ControlText;
            this.CheckResultText.Location = new System.Drawing.Point(7, 73);
            this.CheckResultText.Name = "CheckResultText";
            this.CheckResultText.Size = new System.Drawing.Size(406, 17);
            this.CheckResultText.TabIndex = 9;
            this.CheckResultText.Text = "";
            //
            //TextResultText
            //
            this.TextResultText.BackColor = System.Drawing.SystemColors.Window;
            this.TextResultText.ForeColor = System.Drawing.SystemColors.WindowText;
            this.TextResultText.Location = new System.Drawing.Point(7, 24);
            this.TextResultText.Name = "TextResultText";
            this.TextResultText.ReadOnly = true;
            this.TextResultText.Size = new System.Drawing.Size(406, 19);
            this.TextResultText.TabIndex = 7;
            this.TextResultText.Text = "";
            //
            //LabelResultText
            //
            this.LabelResultText.BackColor = System.Drawing.SystemColors.Control;
            this.LabelResultText.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D;
            this.LabelResultText.ForeColor = System.Drawing.SystemColors.ControlText;
            this.LabelResultText.Location = new System.Drawing.Point(7, 49);
            this.LabelResultText.Name = "LabelResultText";
            this.LabelResultText.Size = new System.Drawing.Size(406, 17);
            this.LabelResultText.TabIndex = 8;
            this.LabelResultText.Text = "";
            //
            //ComboBoxActionText
            //
            this.ComboBoxActionText.Location = new System.Drawing.Point(89, 57);
            this.ComboBoxActionText.Name = "ComboBoxActionText";
            this.ComboBoxActionText.BackColor = System.Drawing.SystemColors.Window;
            this.ComboBoxActionText.ForeColor = System.Drawing.SystemColors.WindowText;
            this.ComboBoxActionText.TabIndex = 0;
            this.ComboBoxActionText.Text = "";
            this.ComboBoxActionText.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.ComboBoxActionText.Items.AddRange(new object[]
                {"Copy",
                "UCase",
                "LCase",
                "StrReverse",
                "Trim",
                "LTrim",
                "RTrim",
                "Mid",
                "Left",
                "Right",
                "InStr",
                "InStrRev",
                "Len",
                "Asc",
                "Hex",
                "Oct",
                "String",
                "Space"
                });
            this.ComboBoxActionText.Size = new System.Drawing.Size(341, 21);
            this.ComboBoxActionText.SelectedIndexChanged += new System.EventHandler(this.ComboBoxActionText_SelectedIndexChanged);
            //
            //TextSource
            //
            this.TextSource.BackColor = System.Drawing.SystemColors.Window;
            this.TextSource.ForeColor = System.Drawing.SystemColors.WindowText;
            this.TextSource.Location = new System.Drawing.Point(89, 81);
            this.TextSource.Name = "TextSource";
            this.TextSource.Size = new System.Drawing.Size(341, 19);
            this.TextSource.TabIndex = 1;
            this.TextSource.Text = "1\" 2\"\" 3\"\"\" /\\~!@#$%^&*()-+';:|?";
            this.TextSource.TextChanged += new System.EventHandler(this.TextSource_TextChanged);
            //
            //Label3
            //
            this.Label3.BackColor = System.Drawing.SystemColors.Control;
            this.Label3.ForeColor = System.Drawing.SystemColors.ControlText;
            this.Label3.Location = new System.Drawing.Point(8, 8);
            this.Label3.Name = "Label3";
            this.Label3.Size = new System.Drawing.Size(414, 33);
            this.Label3.TabIndex = 14;
            this.Label3.Text = 
@"The sample demonstrates a conversion of string variables by BrideLor software.";
            this.Label3.TextAlign = ContentAlignment.TopCenter;
            //
            //LabelParam2
            //
            this.LabelParam2.BackColor = System.Drawing.SystemColors.Control;
            this.LabelParam2.ForeColor = System.Drawing.SystemColors.ControlText;
            this.LabelParam2.Location = new System.Drawing.Point(162, 110);
            this.LabelParam2.Name = "LabelParam2";
            this.LabelParam2.Size = new System.Drawing.Size(155, 17);
            this.LabelParam2.TabIndex = 13;
            this.LabelParam2.Text = "Param2:";
            this.LabelParam2.TextAlign = ContentAlignment.TopRight;
            this.LabelParam2.Visible = false;
            //
            //LabelParam1
            //
            this.LabelParam1.BackColor = System.Drawing.SystemColors.Control;
            this.LabelParam1.ForeColor = System.Drawing.SystemColors.ControlText;
            this.LabelParam1.Location = new System.Drawing.Point(0, 110);
            this.LabelParam1.Name = "LabelParam1";
            this.LabelParam1.Size = new System.Drawing.Size(82, 17);
            this.LabelParam1.TabIndex = 12;
            this.LabelParam1.Text = "Param1:";
            this.LabelParam1.TextAlign = ContentAlignment.TopRight;
            this.LabelParam1.Visible = false;
            //
            //Label2
            //
            this.Label2.BackColor = System.Drawing.SystemColors.Control;
            this.Label2.ForeColor = System.Drawing.SystemColors.ControlText;
            this.Label2.Location = new System.Drawing.Point(0, 60);
            this.Label2.Name = "Label2";
            this.Label2.Size = new System.Drawing.Size(82, 17);
            this.Label2.TabIndex = 6;
            this.Label2.Text = "Select Action:";
            this.Label2.TextAlign = ContentAlignment.TopRight;
            //
            //LabelSource
            //
            this.LabelSource.BackColor = System.Drawing.SystemColors.Control;
            this.LabelSource.ForeColor = System.Drawing.SystemColors.ControlText;
            this.LabelSource.Location = new System.Drawing.Point(8, 83);
            this.LabelSource.Name = "LabelSource";
            this.LabelSource.Size = new System.Drawing.Size(74, 17);
            this.LabelSource.TabIndex = 5;
            this.LabelSource.Text = "Source text:";
            this.LabelSource.TextAlign = ContentAlignment.TopRight;
            //
            //frmTestString
            //
            this.BackColor = System.Drawing.SystemColors.Control;
            this.ClientSize = new System.Drawing.Size(438, 302);
            this.Controls.Add(this.TextParam2);
            this.Controls.Add(this.TextParam1);
            this.Controls.Add(this.FrameResultText);
            this.Controls.Add(this.ComboBoxActionText);
            this.Controls.Add(this.TextSource);
            this.Controls.Add(this.Label3);
            this.Controls.Add(this.LabelParam2);
            this.Controls.Add(this.LabelParam1);
            this.Controls.Add(this.Label2);
            this.Controls.Add(this.LabelSource);
            this.ForeColor = System.Drawing.SystemColors.ControlText;
            this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle;
            this.Name = "frmTestString";
            this.MinimizeBox = false;
            this.MaximizeBox = false;
            this.StartPosition = FormStartPosition.WindowsDefaultLocation;
            this.Load += new System.EventHandler(this.frmTestString_Load);
            this.Text = "Test String";
            this.FrameResultText.ResumeLayout(false);
            this.ResumeLayout(false);
        }

        /// <summary>
        /// Shows an error box listing both strings if the designer-set source text differs from the
        /// same literal written here.
        /// </summary>
        private void frmTestString_Load(object sender, System.EventArgs e)
		{
            string strResult;
            if (this.TextSource.Text != ("1\" 2\"\" 3\"\"\" /\\~!@#$%^&*()-+';:|?"))
            {
                strResult = "";
                strResult = "Error on compare following strings:";
                strResult += "\r\n1\" 2\"\" 3\"\"\" /\\~!@#$%^&*()-+';:|?";
                strResult = strResult + "\r\n" + TextSource.Text;
                System.Windows.Forms.MessageBox.Show(strResult, null, System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Error);
            }

			// Setting the source fires TextSource_TextChanged; with no action selected yet,
			// GetNewString falls through and the result controls get an empty string.
			TextSource.Text = "  Text Any Text 1234567890 !  ";

			string vText1 = "";
			string vText2 = "";

			vText1 = "1234";
			vText2 = "Input String";
			// The target length is Len("Input String"), which is 12, so RSet pads "1234" on the
			// left with eight spaces.
			vText2 = Strings.RSet(vText1, Strings.Len(vText2));
			if (vText2 != "        1234") {
				System.Windows.Forms.MessageBox.Show("Error on RSet", null, System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Error);
			};

			vText2 = "Input String";
			// LSet pads on the right instead, giving "1234" followed by eight spaces.
			vText2 = Strings.LSet(vText1, Strings.Len(vText2));
			if (vText2 != "1234        ") {
				System.Windows.Forms.MessageBox.Show("Error on LSet", null, System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Error);
			};

			vText1 = "12Input String34";
			vText2 = "Input String";
			// A source longer than 12 is cut to its first 12 characters by both RSet and LSet, so
			// each gives "12Input Stri".
			vText2 = Strings.RSet(vText1, Strings.Len(vText2));
			if (vText2 != "12Input Stri") {
				System.Windows.Forms.MessageBox.Show("Error on RSet", null, System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Error);
			};

			vText2 = "Input String";
			vText2 = Strings.LSet(vText1, Strings.Len(vText2));
			if (vText2 != "12Input Stri") {
				System.Windows.Forms.MessageBox.Show("Error on LSet", null, System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Error);
			};



			// These defaults reach the parameter boxes once an action that uses them is selected.
			strStart = "9";
			strLength = "6";
			strFind = "xt";

		}
	}
}
