/*
 * Holds the designer layout: a four-panel status bar, Simple/Normal radio buttons, visibility and
 * enable check boxes, and text and up-down controls whose limits Load later adjusts. It also keeps
 * a shared instance that InstancePtr creates on first read and Dispose clears, so the next read
 * gets a new form.
 */
using System;
using System.Windows.Forms;
using System.Drawing;

namespace AlroVik
{
	public partial class frmTestStatusBar : Form
	{
        #region Upgrade Support 
		/// <summary>
		/// Set by the first constructed form or lazily by the InstancePtr getter.
		/// </summary>
		protected static frmTestStatusBar _InstancePtr = null;

		public static frmTestStatusBar InstancePtr
		{
			get
			{
				if (_InstancePtr == null)
					_InstancePtr = new frmTestStatusBar();
				return _InstancePtr;
			}
		}
        #endregion Upgrade Support 
        #region Windows Form Designer generated code
        /// <summary>
        /// Required designer variable.
        /// </summary>
        private System.ComponentModel.Container components = null;

		/// <summary>
		/// For compatibility with VB.NET
		/// </summary>
		public System.Windows.Forms.GroupBox Frame5;
		public System.Windows.Forms.RadioButton OptionSimple;
		public System.Windows.Forms.RadioButton OptionNormal;
		public System.Windows.Forms.GroupBox Frame4;
		public System.Windows.Forms.CheckBox cbVisible;
		public System.Windows.Forms.CheckBox cbEnabled;
		public System.Windows.Forms.GroupBox Frame2;
		public System.Windows.Forms.TextBox txtSimpleText;
		public System.Windows.Forms.GroupBox Frame3;
		public System.Windows.Forms.TextBox txtPanelText;
		/// <summary>
		/// ReadOnly blocks typing, so the value changes only through the arrows within
		/// Minimum..Maximum.
		/// </summary>
		public System.Windows.Forms.NumericUpDown UpDownPanelIndex;
		public System.Windows.Forms.NumericUpDown UpDownPanelCount;
		public System.Windows.Forms.Label Label1;
		public System.Windows.Forms.Label Label2;
		public System.Windows.Forms.Label Label3;
		public System.Windows.Forms.StatusBar StatusBar1;
		/// <summary>
		/// The order these panels are added to StatusBar1 fixes which one each index selects:
		/// Panel1 is index 1.
		/// </summary>
		private System.Windows.Forms.StatusBarPanel StatusBar1_Panel1;
		private System.Windows.Forms.StatusBarPanel StatusBar1_Panel2;
		private System.Windows.Forms.StatusBarPanel StatusBar1_Panel3;
		private System.Windows.Forms.StatusBarPanel StatusBar1_Panel4;
		public System.Windows.Forms.Label Label4;

		/// <summary>
		/// Clean up any resources being used.
		/// </summary>
		protected override void Dispose(bool disposing)
		{
            // Dropping the shared reference first keeps InstancePtr from returning this disposed
            // form.
            if (_InstancePtr == this)
            {
                _InstancePtr = null;
            }
			// Child components are released only when disposal is explicit.
			if (disposing)
			{
                if (components != null)
                    components.Dispose();
			}
			base.Dispose(disposing);
		}

        /// <summary>
        /// Handlers are attached after each control's initial Text or Value is set, so those
        /// designer values do not fire them. ShowPanels is left at its default here, which matches
        /// OptionSimple starting checked.
        /// </summary>
        private void InitializeComponent()
        {
            System.Resources.ResourceManager resources = new System.Resources.ResourceManager(typeof(frmTestStatusBar));
            this.Frame5 = new System.Windows.Forms.GroupBox();
            this.OptionSimple = new System.Windows.Forms.RadioButton();
            this.OptionNormal = new System.Windows.Forms.RadioButton();
            this.Frame4 = new System.Windows.Forms.GroupBox();
            this.cbVisible = new System.Windows.Forms.CheckBox();
            this.cbEnabled = new System.Windows.Forms.CheckBox();
            this.Frame2 = new System.Windows.Forms.GroupBox();
            this.txtSimpleText = new System.Windows.Forms.TextBox();
            this.Frame3 = new System.Windows.Forms.GroupBox();
            this.txtPanelText = new System.Windows.Forms.TextBox();
            this.UpDownPanelIndex = new System.Windows.Forms.NumericUpDown();
            this.UpDownPanelCount = new System.Windows.Forms.NumericUpDown();
            this.Label1 = new System.Windows.Forms.Label();
            this.Label2 = new System.Windows.Forms.Label();
            this.Label3 = new System.Windows.Forms.Label();
            this.StatusBar1 = new System.Windows.Forms.StatusBar();
            this.StatusBar1_Panel1 = new System.Windows.Forms.StatusBarPanel();
            this.StatusBar1_Panel2 = new System.Windows.Forms.StatusBarPanel();
            this.StatusBar1_Panel3 = new System.Windows.Forms.StatusBarPanel();
            this.StatusBar1_Panel4 = new System.Windows.Forms.StatusBarPanel();
            this.Label4 = new System.Windows.Forms.Label();
            this.SuspendLayout();
            // 
            // Frame5
            // 
            this.Frame5.BackColor = System.Drawing.SystemColors.Control;
            this.Frame5.Controls.Add(this.OptionSimple);
            this.Frame5.Controls.Add(this.OptionNormal);
            this.Frame5.ForeColor = System.Drawing.SystemColors.ControlText;
            this.Frame5.Location = new System.Drawing.Point(8, 57);
            this.Frame5.Name = "Frame5";
            this.Frame5.Size = new System.Drawing.Size(122, 163);
            this.Frame5.TabIndex = 0;
            this.Frame5.Text = "Style";
            // 
            // OptionSimple
            // 
            this.OptionSimple.BackColor = System.Drawing.SystemColors.Control;
            this.OptionSimple.Checked = true;
            this.OptionSimple.CheckAlign = System.Drawing.ContentAlignment.MiddleRight;
            this.OptionSimple.ForeColor = System.Drawing.SystemColors.ControlText;
            this.OptionSimple.Location = new System.Drawing.Point(16, 24);
            this.OptionSimple.Name = "OptionSimple";
            this.OptionSimple.Size = new System.Drawing.Size(82, 17);
            this.OptionSimple.TabIndex = 4;
            this.OptionSimple.Text = "Simple";
            this.OptionSimple.Click += new System.EventHandler(this.OptionSimple_Click);
            // 
            // OptionNormal
            // 
            this.OptionNormal.BackColor = System.Drawing.SystemColors.Control;
            this.OptionNormal.CheckAlign = System.Drawing.ContentAlignment.MiddleRight;
            this.OptionNormal.ForeColor = System.Drawing.SystemColors.ControlText;
            this.OptionNormal.Location = new System.Drawing.Point(16, 81);
            this.OptionNormal.Name = "OptionNormal";
            this.OptionNormal.Size = new System.Drawing.Size(82, 17);
            this.OptionNormal.TabIndex = 5;
            this.OptionNormal.Text = "Normal";
            this.OptionNormal.Click += new System.EventHandler(this.OptionNormal_Click);
            // 
            // Frame4
            // 
            this.Frame4.BackColor = System.Drawing.SystemColors.Control;
            this.Frame4.Controls.Add(this.cbVisible);
            this.Frame4.Controls.Add(this.cbEnabled);
            this.Frame4.ForeColor = System.Drawing.SystemColors.ControlText;
            this.Frame4.Location = new System.Drawing.Point(8, 218);
            this.Frame4.Name = "Frame4";
            this.Frame4.Size = new System.Drawing.Size(422, 50);
            this.Frame4.TabIndex = 17;
            this.Frame4.Text = "";
            // 
            // cbVisible
            // 
            this.cbVisible.BackColor = System.Drawing.SystemColors.Control;
            this.cbVisible.Checked = true;
            this.cbVisible.CheckState = System.Windows.Forms.CheckState.Checked;
            this.cbVisible.ForeColor = System.Drawing.SystemColors.ControlText;
            this.cbVisible.Location = new System.Drawing.Point(16, 16);
            this.cbVisible.Name = "cbVisible";
            this.cbVisible.Size = new System.Drawing.Size(74, 25);
            this.cbVisible.TabIndex = 10;
            this.cbVisible.Text = "Visible";
            this.cbVisible.Click += new System.EventHandler(this.cbVisible_Click);
            // 
            // cbEnabled
            // 
            this.cbEnabled.BackColor = System.Drawing.SystemColors.Control;
            this.cbEnabled.Checked = true;
            this.cbEnabled.CheckState = System.Windows.Forms.CheckState.Checked;
            this.cbEnabled.ForeColor = System.Drawing.SystemColors.ControlText;
            this.cbEnabled.Location = new System.Drawing.Point(113, 16);
            this.cbEnabled.Name = "cbEnabled";
            this.cbEnabled.Size = new System.Drawing.Size(82, 25);
            this.cbEnabled.TabIndex = 11;
            this.cbEnabled.Text = "Enabled";
            this.cbEnabled.Click += new System.EventHandler(this.cbEnabled_Click);
            // 
            // Frame2
            // 
            this.Frame2.BackColor = System.Drawing.SystemColors.Control;
            this.Frame2.Controls.Add(this.txtSimpleText);
            this.Frame2.ForeColor = System.Drawing.SystemColors.ControlText;
            this.Frame2.Location = new System.Drawing.Point(138, 57);
            this.Frame2.Name = "Frame2";
            this.Frame2.Size = new System.Drawing.Size(292, 66);
            this.Frame2.TabIndex = 1;
            this.Frame2.Text = "SimpleText";
            // 
            // txtSimpleText
            // 
            this.txtSimpleText.BackColor = System.Drawing.SystemColors.Window;
            this.txtSimpleText.ForeColor = System.Drawing.SystemColors.WindowText;
            this.txtSimpleText.Location = new System.Drawing.Point(16, 24);
            this.txtSimpleText.Name = "txtSimpleText";
            this.txtSimpleText.Size = new System.Drawing.Size(260, 25);
            this.txtSimpleText.TabIndex = 6;
            this.txtSimpleText.Text = "SimpleText ..";
            this.txtSimpleText.TextChanged += new System.EventHandler(this.txtSimpleText_TextChanged);
            // 
            // Frame3
            // 
            this.Frame3.BackColor = System.Drawing.SystemColors.Control;
            this.Frame3.Controls.Add(this.txtPanelText);
            this.Frame3.Controls.Add(this.UpDownPanelIndex);
            this.Frame3.Controls.Add(this.UpDownPanelCount);
            this.Frame3.Controls.Add(this.Label1);
            this.Frame3.Controls.Add(this.Label2);
            this.Frame3.Controls.Add(this.Label3);
            this.Frame3.ForeColor = System.Drawing.SystemColors.ControlText;
            this.Frame3.Location = new System.Drawing.Point(138, 129);
            this.Frame3.Name = "Frame3";
            this.Frame3.Size = new System.Drawing.Size(292, 90);
            this.Frame3.TabIndex = 2;
            this.Frame3.Text = "Panels";
            // 
            // txtPanelText
            // 
            this.txtPanelText.BackColor = System.Drawing.SystemColors.Window;
            this.txtPanelText.ForeColor = System.Drawing.SystemColors.WindowText;
            this.txtPanelText.Location = new System.Drawing.Point(65, 57);
            this.txtPanelText.Name = "txtPanelText";
            this.txtPanelText.Size = new System.Drawing.Size(211, 19);
            this.txtPanelText.TabIndex = 9;
            this.txtPanelText.Text = "...";
            this.txtPanelText.TextChanged += new System.EventHandler(this.txtPanelText_TextChanged);
            // 
            // UpDownPanelIndex
            // 
            this.UpDownPanelIndex.Enabled = true;
            this.UpDownPanelIndex.Text = "";
            this.UpDownPanelIndex.Location = new System.Drawing.Point(65, 24);
            this.UpDownPanelIndex.Maximum = new decimal(new int[] {
            7,
            0,
            0,
            0});
            this.UpDownPanelIndex.Minimum = new decimal(new int[] {
            1,
            0,
            0,
            0});
            this.UpDownPanelIndex.Name = "UpDownPanelIndex";
            this.UpDownPanelIndex.ReadOnly = true;
            this.UpDownPanelIndex.Size = new System.Drawing.Size(49, 19);
            this.UpDownPanelIndex.TabIndex = 7;
            this.UpDownPanelIndex.Value = new decimal(new int[] {
            1,
            0,
            0,
            0});
            this.UpDownPanelIndex.TextAlign = System.Windows.Forms.HorizontalAlignment.Right;
            this.UpDownPanelIndex.ValueChanged += new System.EventHandler(this.UpDownPanelIndex_ValueChanged);
            // 
            // UpDownPanelCount
            // 
            this.UpDownPanelCount.Enabled = false;
            this.UpDownPanelCount.Text = "";
            this.UpDownPanelCount.Location = new System.Drawing.Point(227, 24);
            this.UpDownPanelCount.Maximum = new decimal(new int[] {
            7,
            0,
            0,
            0});
            this.UpDownPanelCount.Minimum = new decimal(new int[] {
            1,
            0,
            0,
            0});
            this.UpDownPanelCount.Name = "UpDownPanelCount";
            this.UpDownPanelCount.ReadOnly = true;
            this.UpDownPanelCount.Size = new System.Drawing.Size(50, 19);
            this.UpDownPanelCount.TabIndex = 8;
            this.UpDownPanelCount.Value = new decimal(new int[] {
            3,
            0,
            0,
            0});
            this.UpDownPanelCount.TextAlign = System.Windows.Forms.HorizontalAlignment.Right;
            // 
            // Label1
            // 
            this.Label1.BackColor = System.Drawing.SystemColors.Control;
            this.Label1.ForeColor = System.Drawing.SystemColors.ControlText;
            this.Label1.Location = new System.Drawing.Point(16, 24);
            this.Label1.Name = "Label1";
            this.Label1.Size = new System.Drawing.Size(41, 17);
            this.Label1.TabIndex = 16;
            this.Label1.Text = "Index:";
            // 
            // Label2
            // 
            this.Label2.BackColor = System.Drawing.SystemColors.Control;
            this.Label2.ForeColor = System.Drawing.SystemColors.ControlText;
            this.Label2.Location = new System.Drawing.Point(16, 57);
            this.Label2.Name = "Label2";
            this.Label2.Size = new System.Drawing.Size(41, 17);
            this.Label2.TabIndex = 15;
            this.Label2.Text = "Text:";
            // 
            // Label3
            // 
            this.Label3.BackColor = System.Drawing.SystemColors.Control;
            this.Label3.ForeColor = System.Drawing.SystemColors.ControlText;
            this.Label3.Location = new System.Drawing.Point(178, 24);
            this.Label3.Name = "Label3";
            this.Label3.Size = new System.Drawing.Size(41, 17);
            this.Label3.TabIndex = 14;
            this.Label3.Text = "Count:";
            // 
            // StatusBar1
            // 
            this.StatusBar1.Location = new System.Drawing.Point(0, 281);
            this.StatusBar1.Name = "StatusBar1";
            this.StatusBar1.Panels.AddRange(new System.Windows.Forms.StatusBarPanel[] {
            this.StatusBar1_Panel1,
            this.StatusBar1_Panel2,
            this.StatusBar1_Panel3,
            this.StatusBar1_Panel4});
            this.StatusBar1.SizingGrip = false;
            this.StatusBar1.Size = new System.Drawing.Size(438, 25);
            this.StatusBar1.TabIndex = 3;
            this.StatusBar1.Text = "SimpleText ...";
            // 
            // StatusBar1_Panel1
            // 
            this.StatusBar1_Panel1.Text = "text1";
            // 
            // StatusBar1_Panel2
            // 
            this.StatusBar1_Panel2.BorderStyle = System.Windows.Forms.StatusBarPanelBorderStyle.Raised;
            this.StatusBar1_Panel2.Text = "text2";
            // 
            // StatusBar1_Panel3
            // 
            this.StatusBar1_Panel3.Text = "text3";
            // 
            // StatusBar1_Panel4
            // 
            this.StatusBar1_Panel4.Text = "text4";
            // 
            // Label4
            // 
            this.Label4.BackColor = System.Drawing.SystemColors.Control;
            this.Label4.ForeColor = System.Drawing.SystemColors.ControlText;
            this.Label4.Location = new System.Drawing.Point(0, 8);
            this.Label4.Name = "Label4";
            this.Label4.Size = new System.Drawing.Size(430, 41);
            this.Label4.TabIndex = 18;
            this.Label4.Text = "The sample demonstrates a conversion of some methods and properties for StatusBar" +
    " controls by VBto software.";
            this.Label4.TextAlign = System.Drawing.ContentAlignment.TopCenter;
            // 
            // frmTestStatusBar
            // 
            this.BackColor = System.Drawing.SystemColors.Control;
            this.ForeColor = System.Drawing.SystemColors.ControlText;
            this.ClientSize = new System.Drawing.Size(438, 306);
            this.Controls.Add(this.Frame5);
            this.Controls.Add(this.Frame4);
            this.Controls.Add(this.Frame2);
            this.Controls.Add(this.Frame3);
            this.Controls.Add(this.StatusBar1);
            this.Controls.Add(this.Label4);
            this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle;
            this.MaximizeBox = false;
            this.MinimizeBox = false;
            this.Name = "frmTestStatusBar";
            this.StartPosition = System.Windows.Forms.FormStartPosition.WindowsDefaultLocation;
            this.Text = "Test StatusBar";
            this.Load += new System.EventHandler(this.frmTestStatusBar_Load);
            Frame5.ResumeLayout(false);
            Frame4.ResumeLayout(false);
            Frame2.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)this.UpDownPanelIndex).EndInit();
            ((System.ComponentModel.ISupportInitialize)this.UpDownPanelCount).EndInit();
            Frame3.ResumeLayout(false);
            this.ResumeLayout(false);
        }
        #endregion 
    }
}
