/*
 * Shows one of four VB Select Case listings and the C# branching that reproduces each of them.
 * ComboTestNumber's index chooses the listing and the sample inputs that OnChangeTest loads into
 * ComboSelect. Typing in ComboSelect or picking an item passes the text to Test0 to Test3, chosen
 * by that same index. Each test runs its branching two or three times. Every branch writes through
 * OutMess, which replaces LabelMess's text, so the last chain that writes decides what the user
 * sees. A static _InstancePtr holds one shared form that is created on demand and cleared when
 * that form is disposed.
 */
using System;
using System.Collections.Generic;
using System.Drawing;
using System.Diagnostics;
using System.Windows.Forms;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.Compatibility;
using Microsoft.VisualBasic.Compatibility.VB6;
using System.Linq;
using System.ComponentModel;

namespace AlroVik
{
    public class frmTestSelect
        : System.Windows.Forms.Form
    {

        public frmTestSelect()
            : base()
        {
            //This call is required by the Windows Form Designer.
            InitializeComponent();
            // The first instance becomes the shared one only while no form is open yet, so forms
            // built later don't replace it.
            if (_InstancePtr == null && Application.OpenForms.Count == 0)
            {
                _InstancePtr = this;
            }
        }
        protected static frmTestSelect _InstancePtr = null;
        /// <summary>
        /// Creates the form on the first read when none is held; the constructor may already have
        /// stored the same object, and the assignment in the getter stores it in any case.
        /// </summary>
        public static frmTestSelect InstancePtr
        {
            get
            {
                if (_InstancePtr == null)
                    _InstancePtr = new frmTestSelect();
                return _InstancePtr;
            }
        }

        [System.Diagnostics.DebuggerNonUserCode]
        protected override void Dispose( bool Disposing )
        {
            // Clearing the shared reference makes InstancePtr build a fresh form after this one is
            // disposed, instead of returning the disposed object.
            if (_InstancePtr == this)
            {
                _InstancePtr = null;
            }
            if (Disposing)
            {
                if (components != null) components.Dispose();
            }
            base.Dispose(Disposing);
        }
        //Required by the Windows Form Designer
        private System.ComponentModel.Container components;
        public System.Windows.Forms.ComboBox ComboTestNumber;
        public System.Windows.Forms.ComboBox ComboSelect;
        public System.Windows.Forms.TextBox TextSelect;
        public System.Windows.Forms.Label Label9;
        public System.Windows.Forms.Label Label1;
        public System.Windows.Forms.Label Label8;
        public System.Windows.Forms.Label Label7;
        public System.Windows.Forms.Label Label6;
        public System.Windows.Forms.Label Label2;
        public System.Windows.Forms.Label LabelMess;
        //NOTE: The following procedure is required by the Windows Form Designer
        //It can be modified using the Windows Form Designer.
        //Do not modify it using the code editor.
        [System.Diagnostics.DebuggerStepThrough()]
        private void InitializeComponent()
        {
            System.Resources.ResourceManager resources = new System.Resources.ResourceManager(typeof(frmTestSelect));
            this.ComboTestNumber = new System.Windows.Forms.ComboBox();
            this.ComboSelect = new System.Windows.Forms.ComboBox();
            this.TextSelect = new System.Windows.Forms.TextBox();
            this.Label9 = new System.Windows.Forms.Label();
            this.Label1 = new System.Windows.Forms.Label();
            this.Label8 = new System.Windows.Forms.Label();
            this.Label7 = new System.Windows.Forms.Label();
            this.Label6 = new System.Windows.Forms.Label();
            this.Label2 = new System.Windows.Forms.Label();
            this.LabelMess = new System.Windows.Forms.Label();
            this.SuspendLayout();
            // 
            // ComboTestNumber
            // 
            this.ComboTestNumber.Name = "ComboTestNumber";
            this.ComboTestNumber.TabIndex = 0;
            this.ComboTestNumber.Location = new System.Drawing.Point(81, 73);
            this.ComboTestNumber.Size = new System.Drawing.Size(58, 21);
            this.ComboTestNumber.Text = "";
            this.ComboTestNumber.BackColor = System.Drawing.SystemColors.Window;
            this.ComboTestNumber.ForeColor = System.Drawing.SystemColors.WindowText;
            this.ComboTestNumber.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.ComboTestNumber.Items.AddRange(new object[] {
            "1",
            "2",
            "3",
            "4"});
            this.ComboTestNumber.SelectedIndexChanged += new System.EventHandler(this.ComboTestNumber_SelectedIndexChanged);
            // 
            // ComboSelect
            // 
            this.ComboSelect.Name = "ComboSelect";
            this.ComboSelect.TabIndex = 1;
            this.ComboSelect.Location = new System.Drawing.Point(146, 275);
            this.ComboSelect.Size = new System.Drawing.Size(349, 170);
            this.ComboSelect.Text = "";
            this.ComboSelect.BackColor = System.Drawing.SystemColors.Window;
            this.ComboSelect.ForeColor = System.Drawing.SystemColors.WindowText;
            this.ComboSelect.DropDownStyle = System.Windows.Forms.ComboBoxStyle.Simple;
            this.ComboSelect.TextChanged += new System.EventHandler(this.ComboSelect_TextChanged);
            this.ComboSelect.SelectedIndexChanged += new System.EventHandler(this.ComboSelect_SelectedIndexChanged);
            // 
            // TextSelect
            // 
            this.TextSelect.Name = "TextSelect";
            this.TextSelect.TabIndex = 2;
            this.TextSelect.Location = new System.Drawing.Point(146, 73);
            this.TextSelect.Size = new System.Drawing.Size(349, 195);
            this.TextSelect.Text = "";
            this.TextSelect.BackColor = System.Drawing.SystemColors.ScrollBar;
            this.TextSelect.ForeColor = System.Drawing.SystemColors.WindowText;
            this.TextSelect.Multiline = true;
            this.TextSelect.ReadOnly = true;
            // 
            // Label9
            // 
            this.Label9.Name = "Label9";
            this.Label9.TabIndex = 9;
            this.Label9.Location = new System.Drawing.Point(16, 76);
            this.Label9.Size = new System.Drawing.Size(50, 17);
            this.Label9.Text = "Test N";
            this.Label9.BackColor = System.Drawing.SystemColors.Control;
            this.Label9.ForeColor = System.Drawing.SystemColors.ControlText;
            // 
            // Label1
            // 
            this.Label1.Name = "Label1";
            this.Label1.TabIndex = 8;
            this.Label1.Location = new System.Drawing.Point(8, 8);
            this.Label1.Size = new System.Drawing.Size(486, 50);
            this.Label1.Text = "The sample demonstrates a conversion of various types <Select-Case> construction." +
                "";
            this.Label1.BackColor = System.Drawing.SystemColors.Control;
            this.Label1.ForeColor = System.Drawing.SystemColors.Highlight;
            this.Label1.TextAlign = System.Drawing.ContentAlignment.TopCenter;
            this.Label1.Font = new System.Drawing.Font("MS Sans Serif", 48 / (System.Single)(48 / 12.0D), System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((System.Byte)(204)));
            // 
            // Label8
            // 
            this.Label8.Name = "Label8";
            this.Label8.TabIndex = 7;
            this.Label8.Location = new System.Drawing.Point(16, 460);
            this.Label8.Size = new System.Drawing.Size(41, 17);
            this.Label8.Text = "Result:";
            this.Label8.BackColor = System.Drawing.SystemColors.Control;
            this.Label8.ForeColor = System.Drawing.SystemColors.ControlText;
            // 
            // Label7
            // 
            this.Label7.Name = "Label7";
            this.Label7.TabIndex = 6;
            this.Label7.Location = new System.Drawing.Point(16, 307);
            this.Label7.Size = new System.Drawing.Size(114, 25);
            this.Label7.Text = "Expression List:";
            this.Label7.BackColor = System.Drawing.SystemColors.Control;
            this.Label7.ForeColor = System.Drawing.SystemColors.ControlText;
            // 
            // Label6
            // 
            this.Label6.Name = "Label6";
            this.Label6.TabIndex = 5;
            this.Label6.Location = new System.Drawing.Point(16, 275);
            this.Label6.Size = new System.Drawing.Size(114, 17);
            this.Label6.Text = "Test Expression:";
            this.Label6.BackColor = System.Drawing.SystemColors.Control;
            this.Label6.ForeColor = System.Drawing.SystemColors.ControlText;
            // 
            // Label2
            // 
            this.Label2.Name = "Label2";
            this.Label2.TabIndex = 4;
            this.Label2.Location = new System.Drawing.Point(16, 129);
            this.Label2.Size = new System.Drawing.Size(122, 50);
            this.Label2.Text = "VB6 source code:";
            this.Label2.BackColor = System.Drawing.SystemColors.Control;
            this.Label2.ForeColor = System.Drawing.SystemColors.ControlText;
            // 
            // LabelMess
            // 
            this.LabelMess.Name = "LabelMess";
            this.LabelMess.TabIndex = 3;
            this.LabelMess.Location = new System.Drawing.Point(65, 456);
            this.LabelMess.Size = new System.Drawing.Size(430, 25);
            this.LabelMess.Text = "";
            this.LabelMess.BackColor = System.Drawing.SystemColors.Control;
            this.LabelMess.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(255)), ((System.Byte)(0)), ((System.Byte)(0)));
            this.LabelMess.TextAlign = System.Drawing.ContentAlignment.TopCenter;
            this.LabelMess.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D;
            this.LabelMess.Font = new System.Drawing.Font("MS Sans Serif", 39 / (System.Single)(48 / 12.0D), System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((System.Byte)(204)));
            // 
            // frmTestSelect
            // 
            this.ClientSize = new System.Drawing.Size(504, 490);
            this.Controls.Add(this.ComboTestNumber);
            this.Controls.Add(this.ComboSelect);
            this.Controls.Add(this.TextSelect);
            this.Controls.Add(this.Label9);
            this.Controls.Add(this.Label1);
            this.Controls.Add(this.Label8);
            this.Controls.Add(this.Label7);
            this.Controls.Add(this.Label6);
            this.Controls.Add(this.Label2);
            this.Controls.Add(this.LabelMess);
            this.Name = "frmTestSelect";
            this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle;
            this.BackColor = System.Drawing.SystemColors.Control;
            this.ForeColor = System.Drawing.SystemColors.ControlText;
            this.MinimizeBox = false;
            this.MaximizeBox = false;
            this.StartPosition = System.Windows.Forms.FormStartPosition.WindowsDefaultLocation;
            this.Load += new System.EventHandler(this.frmTestSelect_Load);
            this.Text = "Test Select Case";
            this.Label1.ResumeLayout(false);
            this.LabelMess.ResumeLayout(false);
            this.ResumeLayout(false);
        }

        private void frmTestSelect_Load(Object eventSender, EventArgs eventArgs)
        {
            this.ComboTestNumber.SelectedIndex = 0;
            // OnChangeTest clears the listing, the sample list and the result before filling them,
            // so it can run again, here and from ComboTestNumber's change event, and always ends
            // in the same state.
            OnChangeTest();
        }
        private void OnChangeTest()
        {
            this.TextSelect.Text = "";
            this.ComboSelect.Items.Clear();
            this.LabelMess.Text = "";
            // The cases here must stay aligned with the ones in ComboSelect_TextChanged and
            // ComboSelect_SelectedIndexChanged, which use the same index to pick Test0 to Test3.
            switch (this.ComboTestNumber.SelectedIndex)
            {
                case 0:
                    this.TextSelect.Text = "Select Case test" + "\r\n" + "    Case 0" + "\r\n" + "        OutMess \"0\"" + "\r\n" + "    Case 7, 77" + "\r\n" + "        OutMess \"7 or 77\"" + "\r\n" + "    Case 33" + "\r\n" + "        OutMess \"33\"" + "\r\n" + "    Case Else" + "\r\n" + "        OutMess \"Else\"" + "\r\n" + "End Select";
                    this.ComboSelect.Items.Add("0");
                    this.ComboSelect.Items.Add("7");
                    this.ComboSelect.Items.Add("33");
                    // 51 matches no Case, so it gives the Else result.
                    this.ComboSelect.Items.Add("51");
                    this.ComboSelect.Items.Add("77");
                    break;
                case 1:
                    this.TextSelect.Text = "Select Case test" + "\r\n" + "    Case \"0\"" + "\r\n" + "        OutMess \"0\"" + "\r\n" + "    Case \"qq\"" + "\r\n" + "        OutMess \"qq\"" + "\r\n" + "    Case Else" + "\r\n" + "        OutMess \"Else\"" + "\r\n" + "End Select";
                    this.ComboSelect.Items.Add("0");
                    // Both QQ and qq are offered because the comparison in Test1 is
                    // case-sensitive: only qq matches.
                    this.ComboSelect.Items.Add("QQ");
                    this.ComboSelect.Items.Add("qq");
                    this.ComboSelect.Items.Add("any text");
                    break;
                case 2:
                    this.TextSelect.Text = "Select Case test" + "\r\n" + "    Case 0" + "\r\n" + "        OutMess \"0\"" + "\r\n" + "    Case 7, 77" + "\r\n" + "        OutMess \"7 or 77\"" + "\r\n" + "    Case 21, 23, 33 To 53" + "\r\n" + "        OutMess \"21, 23, 33 To 53\"" + "\r\n" + "    Case Else" + "\r\n" + "        OutMess \"Else\"" + "\r\n" + "End Select";
                    // 21 matches only the second chain in Test2Int, and 5 falls through to Else.
                    this.ComboSelect.Items.Add("0");
                    this.ComboSelect.Items.Add("5");
                    this.ComboSelect.Items.Add("7");
                    this.ComboSelect.Items.Add("21");
                    this.ComboSelect.Items.Add("33");
                    this.ComboSelect.Items.Add("51");
                    this.ComboSelect.Items.Add("77");
                    break;
                case 3:
                    this.TextSelect.Text = "Select Case test" + "\r\n" + "    Case Is < 0" + "\r\n" + "        OutMess \"Is < 0\"" + "\r\n" + "    Case Is = 0" + "\r\n" + "        OutMess \"Is = 0\"" + "\r\n" + "    Case 1" + "\r\n" + "        OutMess \"1\"" + "\r\n" + "    Case Is > 3000" + "\r\n" + "        OutMess \"Is > 3000\"" + "\r\n" + "    Case Is = 100, 200 To 205, 227, 300 To 305, Is > 400" + "\r\n" + "        OutMess \"Is = 100, 200 To 205, 227, 300 To 305, Is > 400\"" + "\r\n" + "    Case Else" + "\r\n" + "        OutMess \"Else\"" + "\r\n" + "End Select";
                    // The samples sit on both sides of each bound: 3000 fails Is > 3000 but passes
                    // the later Is > 400, and 400 falls to Else while 401 does not.
                    this.ComboSelect.Items.Add("-1");
                    this.ComboSelect.Items.Add("0");
                    this.ComboSelect.Items.Add("3000");
                    this.ComboSelect.Items.Add("3001");
                    this.ComboSelect.Items.Add("100");
                    this.ComboSelect.Items.Add("203");
                    this.ComboSelect.Items.Add("300");
                    this.ComboSelect.Items.Add("400");
                    this.ComboSelect.Items.Add("401");
                    break;
            }
        }
        private void ComboTestNumber_SelectedIndexChanged(Object eventSender, EventArgs eventArgs)
        {

            OnChangeTest();
        }
        private void OutMess(string Mess)
        {
            // Each call replaces the label's text, so when a test writes more than once, only the
            // last message stays visible.
            this.LabelMess.Text = "Selected \"" + Mess + "\"";
        }

        private void Test0(string TestExpression)
        {
            if (!Information.IsNumeric(TestExpression))
            {
                this.LabelMess.Text = "Please, input only numbers";
                return;
            }
            // Convert.ToInt32 rounds to nearest with halves to even: "76.6" gives 77 and "6.5"
            // gives 6. Values beyond the Int32 range throw OverflowException and get a prompt.
            int I;
            try
            {
                I = Convert.ToInt32(double.Parse(TestExpression));
            }
            catch (OverflowException)
            {
                this.LabelMess.Text = "Please, input a number from -2147483648 to 2147483647";
                return;
            }
            // This switch has no default, so a value such as 51 leaves the label unchanged. The
            // next switch repeats the cases and adds the Else branch, and its message is the one
            // that remains.
            switch ( I )
            {
                case 0: 
                        OutMess("0");
                    break;
                case 7:
                case 77: 
                        OutMess("7 or 77");
                    break;
                case 33: 
                        OutMess("33"); 
                    break;
            }
            switch ( I )
            {
                case 0:
                    OutMess("0");
                    return;
                case 7:
                case 77:
                    OutMess("7 or 77");
                    return;
                case 33:
                    OutMess("33");
                    return;
                default:
                    OutMess("Else");
                    return;
            }
        }
        void Test1(string TestExpression)
        {
            // Plain string equality is ordinal and case-sensitive, so "QQ" or "any text" gets no
            // message from this chain and "Else" from the next one.
            if (TestExpression == "0")
            {
                OutMess( "0");
            }
            else if (TestExpression == "qq")
            {
                OutMess( "qq");
            }

            if (TestExpression == "0")
            {
                OutMess( "0");
            }
            else if (TestExpression == "qq")
            {
                OutMess( "qq");
            }
            else
            {
                OutMess( "Else");
            }
        }
        private void Test2Int(int TestExpressionInt)
        {
            // This chain stops at 33 To 53 and has no else, so 21, 23 and 5 write nothing here.
            if (TestExpressionInt == 0)
            {
                OutMess("0");
            }
            else if (TestExpressionInt == 7 || TestExpressionInt == 77)
            {
                OutMess("7 or 77");
            }
            else if (TestExpressionInt >= 33 && TestExpressionInt <= 53)
            {
                OutMess("33 To 53");
            }
            // Adding and subtracting 1 can't change an Int16 value held in an int, so tmp_0 equals
            // the input. && binds tighter than ||, so the last test means 21, 23, or 33 to 53
            // inclusive: 21 gives "21, 23, 33 To 53" and 5 gives "Else".
            int tmp_0 = TestExpressionInt + 1 - 1;
            if (tmp_0 == 0)
            {
                OutMess("0");
            }
            else if (tmp_0 == 7 || tmp_0 == 77)
            {
                OutMess("7 or 77");
            }
            else if (tmp_0 == 21 || tmp_0 == 23 || tmp_0 >= 33 && tmp_0 <= 53)
            {
                OutMess("21, 23, 33 To 53");
            }
            else
            {
                OutMess("Else");
            }
        }
        private void Test2(string TestExpression)
        {
            if (!Information.IsNumeric(TestExpression))
            {
                this.LabelMess.Text = "Please, input only numbers";
                return;
            }
            // Int16 holds -32768 to 32767; "40000" passes IsNumeric, but Convert.ToInt16 throws
            // OverflowException on it, and it gets a prompt. Rounding is to nearest, with halves
            // to even.
            try
            {
                // The short returned by Convert.ToInt16 widens to int implicitly for Test2Int.
                Test2Int(Convert.ToInt16(double.Parse(TestExpression)));
            }
            catch (OverflowException)
            {
                this.LabelMess.Text = "Please, input a number from -32768 to 32767";
            }
        }
        private void Test3(string TestExpressionStr)
        {
            if (!Information.IsNumeric(TestExpressionStr))
            {
                this.LabelMess.Text = "Please, input only numbers";
                return;
            }
            double TestExpression = double.Parse(TestExpressionStr);
            // No real x satisfies this, because x minus the right side equals (x+1)²/2 + 1/2,
            // which is at least 0.5. For finite input the branch is skipped and the Is cases
            // decide.
            if (TestExpression == (-1d - TestExpression * TestExpression / 2d))
            {
                OutMess("Unresolved");
            }
            else if (TestExpression < 0)
            {
                OutMess("Is < 0");
            }
            else if (TestExpression == 0)
            {
                OutMess("Is = 0");
            }
            else if (TestExpression == 1)
            {
                OutMess("1");
            }
            else if (TestExpression > 3000)
            {
                OutMess("Is > 3000");
            }
            else if (TestExpression == 100 || TestExpression >= 200 && TestExpression <= 205 || TestExpression == 227 || TestExpression >= 300 && TestExpression <= 305 || TestExpression > 400)
            {
                OutMess( "Is = 100, 200 To 205, 227, 300 To 305, Is > 400");
            }
            // Adding and removing 1.0 returns ordinary values unchanged. A tiny value such as
            // 1e-20 is lost in 1e-20 + 1.0, though, so tmp_0 becomes 0 and this chain reports "Is
            // = 0" where the first chain wrote nothing.
            double tmp_0 = TestExpression + (1.0) - 1.0;
            if (tmp_0 == (-1d - TestExpression * TestExpression / 2d))
            {
                OutMess( "Unresolved");
            }
            else if (tmp_0 < 0)
            {
                OutMess( "Is < 0");
            }
            else if (tmp_0 == 0)
            {
                OutMess( "Is = 0");
            }
            else if (tmp_0 == 1)
            {
                OutMess( "1");
            }
            else if (tmp_0 > 3000)
            {
                OutMess( "Is > 3000");
            }
            else if (tmp_0 == 100 || tmp_0 >= 200 && tmp_0 <= 205 || tmp_0 == 227 || tmp_0 >= 300 && tmp_0 <= 305 || tmp_0 > 400)
            {
                OutMess( "Is = 100, 200 To 205, 227, 300 To 305, Is > 400");
            }
            else
            {
                OutMess( "Else");
            }
            // This chain writes last, so its message is the one the label ends with. The same
            // rounding applies with 2.0, and 1e-20 again becomes 0.
            double tmp_1 = TestExpression + (2.0) - 2.0;
            if (tmp_1 == (-1d - TestExpression * TestExpression / 2d))
            {
                OutMess( "Unresolved");
            }
            else if (tmp_1 < 0)
            {
                OutMess( "Is < 0");
            }
            else if (tmp_1 == 0)
            {
                OutMess( "Is = 0");
            }
            else if (tmp_1 == 1)
            {
                OutMess( "1");
            }
            else if (tmp_1 > 3000)
            {
                OutMess( "Is > 3000");
            }
            else if (tmp_1 == 100 || tmp_1 >= 200 && tmp_1 <= 205 || tmp_1 == 227 || tmp_1 >= 300 && tmp_1 <= 305 || tmp_1 > 400)
            {
                OutMess( "Is = 100, 200 To 205, 227, 300 To 305, Is > 400");
            }
            else
            {
                OutMess( "Else");
            }
        }
        private void ComboSelect_TextChanged(Object eventSender, EventArgs eventArgs)
        {
            switch (this.ComboTestNumber.SelectedIndex)
            {
                case 0:
                    // Every edit in the simple-style ComboSelect runs the current test, so partial
                    // input is tested on each keystroke. In tests 0, 2 and 3, text that isn't
                    // numeric gets the prompt instead of a result.
                    Test0(this.ComboSelect.Text);
                    break;
                case 1:
                    Test1(this.ComboSelect.Text);
                    break;
                case 2:
                    Test2(this.ComboSelect.Text);
                    break;
                case 3:
                    Test3(this.ComboSelect.Text);
                    break;
            }
        }

        private void ComboSelect_SelectedIndexChanged(Object eventSender, EventArgs eventArgs)
        {
            switch (this.ComboTestNumber.SelectedIndex)
            {
                case 0:
                    // Reads the chosen item's own text, not ComboSelect.Text, so the test runs on
                    // the sample value as it was loaded by OnChangeTest.
                    Test0(this.ComboSelect.Items[this.ComboSelect.SelectedIndex].ToString());
                    break;
                case 1:
                    Test1(this.ComboSelect.Items[this.ComboSelect.SelectedIndex].ToString());
                    break;
                case 2:
                    int I = this.ComboSelect.SelectedIndex;
                    Test2(this.ComboSelect.Items[I].ToString());
                    break;
                case 3:
                    string TestExpression = "";

                    TestExpression = this.ComboSelect.Items[this.ComboSelect.SelectedIndex].ToString();
                    Test3(TestExpression);
                    break;
            }
        }
    }
}
