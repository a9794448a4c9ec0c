namespace AlroVik
{
	partial class frmMain
	{
		public System.Windows.Forms.Button cmdForm2;
		public System.Windows.Forms.Button cmdForm3;
		public System.Windows.Forms.Button cmdfrmTestCommonDialog;
		public System.Windows.Forms.Button cmdfrmTestDate;
		public System.Windows.Forms.Button cmdfrmTestDeclare;
		public System.Windows.Forms.Button cmdfrmTestFontProperty;
		public System.Windows.Forms.Button cmdfrmTestFormProperty;
		public System.Windows.Forms.Button cmdfrmTestListBox;
		public System.Windows.Forms.Button cmdfrmTestModuleClass;
		public System.Windows.Forms.Button cmdfrmTestOnError;
		public System.Windows.Forms.Button cmdfrmTestPrinter;
		public System.Windows.Forms.Button cmdfrmTestSelect;
		public System.Windows.Forms.Button cmdfrmTestStatusBar;
		public System.Windows.Forms.Button cmdfrmTestString;
		public System.Windows.Forms.Button cmdfrmTestTimer;
		public System.Windows.Forms.Button cmdfrmTestTypeCast;
		private System.ComponentModel.Container components;

		protected override void Dispose(bool disposing)
		{
			if (disposing && components != null)
				components.Dispose();
			base.Dispose(disposing);
		}

		private void InitializeComponent()
		{
			this.cmdForm2 = new System.Windows.Forms.Button();
			this.cmdForm3 = new System.Windows.Forms.Button();
			this.cmdfrmTestCommonDialog = new System.Windows.Forms.Button();
			this.cmdfrmTestDate = new System.Windows.Forms.Button();
			this.cmdfrmTestDeclare = new System.Windows.Forms.Button();
			this.cmdfrmTestFontProperty = new System.Windows.Forms.Button();
			this.cmdfrmTestFormProperty = new System.Windows.Forms.Button();
			this.cmdfrmTestListBox = new System.Windows.Forms.Button();
			this.cmdfrmTestModuleClass = new System.Windows.Forms.Button();
			this.cmdfrmTestOnError = new System.Windows.Forms.Button();
			this.cmdfrmTestPrinter = new System.Windows.Forms.Button();
			this.cmdfrmTestSelect = new System.Windows.Forms.Button();
			this.cmdfrmTestStatusBar = new System.Windows.Forms.Button();
			this.cmdfrmTestString = new System.Windows.Forms.Button();
			this.cmdfrmTestTimer = new System.Windows.Forms.Button();
			this.cmdfrmTestTypeCast = new System.Windows.Forms.Button();
			this.SuspendLayout();
			// 
			// cmdForm2
			// 
			this.cmdForm2.Name = "cmdForm2";
			this.cmdForm2.TabIndex = 0;
			this.cmdForm2.Location = new System.Drawing.Point(8, 8);
			this.cmdForm2.Size = new System.Drawing.Size(180, 25);
			this.cmdForm2.Text = "Form2";
			this.cmdForm2.Click += new System.EventHandler(this.cmdForm2_Click);
			// 
			// cmdForm3
			// 
			this.cmdForm3.Name = "cmdForm3";
			this.cmdForm3.TabIndex = 1;
			this.cmdForm3.Location = new System.Drawing.Point(8, 39);
			this.cmdForm3.Size = new System.Drawing.Size(180, 25);
			this.cmdForm3.Text = "Form3";
			this.cmdForm3.Click += new System.EventHandler(this.cmdForm3_Click);
			// 
			// cmdfrmTestCommonDialog
			// 
			this.cmdfrmTestCommonDialog.Name = "cmdfrmTestCommonDialog";
			this.cmdfrmTestCommonDialog.TabIndex = 2;
			this.cmdfrmTestCommonDialog.Location = new System.Drawing.Point(8, 70);
			this.cmdfrmTestCommonDialog.Size = new System.Drawing.Size(180, 25);
			this.cmdfrmTestCommonDialog.Text = "frmTestCommonDialog";
			this.cmdfrmTestCommonDialog.Click += new System.EventHandler(this.cmdfrmTestCommonDialog_Click);
			// 
			// cmdfrmTestDate
			// 
			this.cmdfrmTestDate.Name = "cmdfrmTestDate";
			this.cmdfrmTestDate.TabIndex = 3;
			this.cmdfrmTestDate.Location = new System.Drawing.Point(8, 101);
			this.cmdfrmTestDate.Size = new System.Drawing.Size(180, 25);
			this.cmdfrmTestDate.Text = "frmTestDate";
			this.cmdfrmTestDate.Click += new System.EventHandler(this.cmdfrmTestDate_Click);
			// 
			// cmdfrmTestDeclare
			// 
			this.cmdfrmTestDeclare.Name = "cmdfrmTestDeclare";
			this.cmdfrmTestDeclare.TabIndex = 4;
			this.cmdfrmTestDeclare.Location = new System.Drawing.Point(8, 132);
			this.cmdfrmTestDeclare.Size = new System.Drawing.Size(180, 25);
			this.cmdfrmTestDeclare.Text = "frmTestDeclare";
			this.cmdfrmTestDeclare.Click += new System.EventHandler(this.cmdfrmTestDeclare_Click);
			// 
			// cmdfrmTestFontProperty
			// 
			this.cmdfrmTestFontProperty.Name = "cmdfrmTestFontProperty";
			this.cmdfrmTestFontProperty.TabIndex = 5;
			this.cmdfrmTestFontProperty.Location = new System.Drawing.Point(8, 163);
			this.cmdfrmTestFontProperty.Size = new System.Drawing.Size(180, 25);
			this.cmdfrmTestFontProperty.Text = "frmTestFontProperty";
			this.cmdfrmTestFontProperty.Click += new System.EventHandler(this.cmdfrmTestFontProperty_Click);
			// 
			// cmdfrmTestFormProperty
			// 
			this.cmdfrmTestFormProperty.Name = "cmdfrmTestFormProperty";
			this.cmdfrmTestFormProperty.TabIndex = 6;
			this.cmdfrmTestFormProperty.Location = new System.Drawing.Point(8, 194);
			this.cmdfrmTestFormProperty.Size = new System.Drawing.Size(180, 25);
			this.cmdfrmTestFormProperty.Text = "frmTestFormProperty";
			this.cmdfrmTestFormProperty.Click += new System.EventHandler(this.cmdfrmTestFormProperty_Click);
			// 
			// cmdfrmTestListBox
			// 
			this.cmdfrmTestListBox.Name = "cmdfrmTestListBox";
			this.cmdfrmTestListBox.TabIndex = 7;
			this.cmdfrmTestListBox.Location = new System.Drawing.Point(8, 225);
			this.cmdfrmTestListBox.Size = new System.Drawing.Size(180, 25);
			this.cmdfrmTestListBox.Text = "frmTestListBox";
			this.cmdfrmTestListBox.Click += new System.EventHandler(this.cmdfrmTestListBox_Click);
			// 
			// cmdfrmTestModuleClass
			// 
			this.cmdfrmTestModuleClass.Name = "cmdfrmTestModuleClass";
			this.cmdfrmTestModuleClass.TabIndex = 8;
			this.cmdfrmTestModuleClass.Location = new System.Drawing.Point(196, 8);
			this.cmdfrmTestModuleClass.Size = new System.Drawing.Size(180, 25);
			this.cmdfrmTestModuleClass.Text = "frmTestModuleClass";
			this.cmdfrmTestModuleClass.Click += new System.EventHandler(this.cmdfrmTestModuleClass_Click);
			// 
			// cmdfrmTestOnError
			// 
			this.cmdfrmTestOnError.Name = "cmdfrmTestOnError";
			this.cmdfrmTestOnError.TabIndex = 9;
			this.cmdfrmTestOnError.Location = new System.Drawing.Point(196, 39);
			this.cmdfrmTestOnError.Size = new System.Drawing.Size(180, 25);
			this.cmdfrmTestOnError.Text = "frmTestOnError";
			this.cmdfrmTestOnError.Click += new System.EventHandler(this.cmdfrmTestOnError_Click);
			// 
			// cmdfrmTestPrinter
			// 
			this.cmdfrmTestPrinter.Name = "cmdfrmTestPrinter";
			this.cmdfrmTestPrinter.TabIndex = 10;
			this.cmdfrmTestPrinter.Location = new System.Drawing.Point(196, 70);
			this.cmdfrmTestPrinter.Size = new System.Drawing.Size(180, 25);
			this.cmdfrmTestPrinter.Text = "frmTestPrinter";
			this.cmdfrmTestPrinter.Click += new System.EventHandler(this.cmdfrmTestPrinter_Click);
			// 
			// cmdfrmTestSelect
			// 
			this.cmdfrmTestSelect.Name = "cmdfrmTestSelect";
			this.cmdfrmTestSelect.TabIndex = 11;
			this.cmdfrmTestSelect.Location = new System.Drawing.Point(196, 101);
			this.cmdfrmTestSelect.Size = new System.Drawing.Size(180, 25);
			this.cmdfrmTestSelect.Text = "frmTestSelect";
			this.cmdfrmTestSelect.Click += new System.EventHandler(this.cmdfrmTestSelect_Click);
			// 
			// cmdfrmTestStatusBar
			// 
			this.cmdfrmTestStatusBar.Name = "cmdfrmTestStatusBar";
			this.cmdfrmTestStatusBar.TabIndex = 12;
			this.cmdfrmTestStatusBar.Location = new System.Drawing.Point(196, 132);
			this.cmdfrmTestStatusBar.Size = new System.Drawing.Size(180, 25);
			this.cmdfrmTestStatusBar.Text = "frmTestStatusBar";
			this.cmdfrmTestStatusBar.Click += new System.EventHandler(this.cmdfrmTestStatusBar_Click);
			// 
			// cmdfrmTestString
			// 
			this.cmdfrmTestString.Name = "cmdfrmTestString";
			this.cmdfrmTestString.TabIndex = 13;
			this.cmdfrmTestString.Location = new System.Drawing.Point(196, 163);
			this.cmdfrmTestString.Size = new System.Drawing.Size(180, 25);
			this.cmdfrmTestString.Text = "frmTestString";
			this.cmdfrmTestString.Click += new System.EventHandler(this.cmdfrmTestString_Click);
			// 
			// cmdfrmTestTimer
			// 
			this.cmdfrmTestTimer.Name = "cmdfrmTestTimer";
			this.cmdfrmTestTimer.TabIndex = 14;
			this.cmdfrmTestTimer.Location = new System.Drawing.Point(196, 194);
			this.cmdfrmTestTimer.Size = new System.Drawing.Size(180, 25);
			this.cmdfrmTestTimer.Text = "frmTestTimer";
			this.cmdfrmTestTimer.Click += new System.EventHandler(this.cmdfrmTestTimer_Click);
			// 
			// cmdfrmTestTypeCast
			// 
			this.cmdfrmTestTypeCast.Name = "cmdfrmTestTypeCast";
			this.cmdfrmTestTypeCast.TabIndex = 15;
			this.cmdfrmTestTypeCast.Location = new System.Drawing.Point(196, 225);
			this.cmdfrmTestTypeCast.Size = new System.Drawing.Size(180, 25);
			this.cmdfrmTestTypeCast.Text = "frmTestTypeCast";
			this.cmdfrmTestTypeCast.Click += new System.EventHandler(this.cmdfrmTestTypeCast_Click);
			// 
			// frmMain
			// 
			this.Controls.AddRange(new System.Windows.Forms.Control[] { this.cmdForm2, this.cmdForm3, this.cmdfrmTestCommonDialog, this.cmdfrmTestDate, this.cmdfrmTestDeclare, this.cmdfrmTestFontProperty, this.cmdfrmTestFormProperty, this.cmdfrmTestListBox, this.cmdfrmTestModuleClass, this.cmdfrmTestOnError, this.cmdfrmTestPrinter, this.cmdfrmTestSelect, this.cmdfrmTestStatusBar, this.cmdfrmTestString, this.cmdfrmTestTimer, this.cmdfrmTestTypeCast });
			this.Name = "frmMain";
			this.ClientSize = new System.Drawing.Size(384, 256);
			this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle;
			this.MaximizeBox = false;
			this.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen;
			this.Text = "Test forms";
			this.ResumeLayout(false);
		}
	}
}
