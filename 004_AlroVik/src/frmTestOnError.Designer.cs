namespace AlroVik
{
	partial class frmTestOnError
	{
		public System.Windows.Forms.ComboBox ComboTest;
		public System.Windows.Forms.NumericUpDown UpDownDenom;
		public System.Windows.Forms.Label Label2;
		public System.Windows.Forms.Label LabelResult;
		public System.Windows.Forms.Label Label1;
		private System.ComponentModel.Container components;

		protected override void Dispose(bool disposing)
		{
			if (_InstancePtr == this)
				_InstancePtr = null;
			if (disposing && components != null)
				components.Dispose();
			base.Dispose(disposing);
		}

		private void InitializeComponent()
		{
			this.ComboTest = new System.Windows.Forms.ComboBox();
			this.UpDownDenom = new System.Windows.Forms.NumericUpDown();
			this.Label2 = new System.Windows.Forms.Label();
			this.LabelResult = new System.Windows.Forms.Label();
			this.Label1 = new System.Windows.Forms.Label();
			this.SuspendLayout();
			// 
			// ComboTest
			// 
			this.ComboTest.Name = "ComboTest";
			this.ComboTest.TabIndex = 1;
			this.ComboTest.Location = new System.Drawing.Point(8, 65);
			this.ComboTest.Size = new System.Drawing.Size(147, 21);
			this.ComboTest.Text = "";
			this.ComboTest.BackColor = System.Drawing.SystemColors.Window;
			this.ComboTest.ForeColor = System.Drawing.SystemColors.WindowText;
			this.ComboTest.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
			this.ComboTest.SelectedIndexChanged += new System.EventHandler(this.ComboTest_SelectedIndexChanged);
			// 
			// UpDownDenom
			// 
			this.UpDownDenom.Name = "UpDownDenom";
			this.UpDownDenom.Enabled = true;
			this.UpDownDenom.TabIndex = 0;
			this.UpDownDenom.Text = "";
			this.UpDownDenom.Maximum = new decimal(new int[] { 3, 0, 0, 0 });
			this.UpDownDenom.Minimum = new decimal(new int[] { 0, 0, 0, 0 });
			this.UpDownDenom.Value = new decimal(new int[] { 2, 0, 0, 0 });
			this.UpDownDenom.Location = new System.Drawing.Point(89, 97);
			this.UpDownDenom.Size = new System.Drawing.Size(41, 21);
			this.UpDownDenom.TextAlign = System.Windows.Forms.HorizontalAlignment.Right;
			this.UpDownDenom.ReadOnly = true;
			this.UpDownDenom.ValueChanged += new System.EventHandler(this.UpDownDenom_ValueChanged);
			// 
			// Label2
			// 
			this.Label2.Name = "Label2";
			this.Label2.TabIndex = 5;
			this.Label2.Location = new System.Drawing.Point(8, 8);
			this.Label2.Size = new System.Drawing.Size(519, 33);
			this.Label2.Text = "The sample demonstrates a conversion of various types <On Error > construction";
			this.Label2.BackColor = System.Drawing.SystemColors.Control;
			this.Label2.ForeColor = System.Drawing.SystemColors.Highlight;
			this.Label2.TextAlign = System.Drawing.ContentAlignment.TopCenter;
			this.Label2.Font = new System.Drawing.Font("MS Sans Serif", 9.75F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(204)));
			// 
			// LabelResult
			// 
			this.LabelResult.Name = "LabelResult";
			this.LabelResult.TabIndex = 4;
			this.LabelResult.Location = new System.Drawing.Point(138, 97);
			this.LabelResult.Size = new System.Drawing.Size(381, 21);
			this.LabelResult.Text = "  = ";
			this.LabelResult.BackColor = System.Drawing.SystemColors.Control;
			this.LabelResult.ForeColor = System.Drawing.SystemColors.ControlText;
			this.LabelResult.Font = new System.Drawing.Font("MS Sans Serif", 12F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(204)));
			// 
			// Label1
			// 
			this.Label1.Name = "Label1";
			this.Label1.TabIndex = 3;
			this.Label1.Location = new System.Drawing.Point(8, 97);
			this.Label1.Size = new System.Drawing.Size(74, 21);
			this.Label1.Text = "12  / ";
			this.Label1.BackColor = System.Drawing.SystemColors.Control;
			this.Label1.ForeColor = System.Drawing.SystemColors.ControlText;
			this.Label1.TextAlign = System.Drawing.ContentAlignment.TopRight;
			this.Label1.Font = new System.Drawing.Font("MS Sans Serif", 12F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(204)));
			// 
			// frmTestOnError
			// 
			this.ClientSize = new System.Drawing.Size(531, 131);
			this.Controls.Add(this.ComboTest);
			this.Controls.Add(this.UpDownDenom);
			this.Controls.Add(this.Label2);
			this.Controls.Add(this.LabelResult);
			this.Controls.Add(this.Label1);
			this.Name = "frmTestOnError";
			this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle;
			this.BackColor = System.Drawing.SystemColors.Control;
			this.ForeColor = System.Drawing.SystemColors.ControlText;
			this.MinimizeBox = false;
			this.MaximizeBox = false;
			this.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent;
			this.Load += new System.EventHandler(this.frmTestOnError_Load);
			this.Text = "Test OnError";
			((System.ComponentModel.ISupportInitialize)(this.UpDownDenom)).EndInit();
			this.Label2.ResumeLayout(false);
			this.LabelResult.ResumeLayout(false);
			this.Label1.ResumeLayout(false);
			this.ResumeLayout(false);
		}
	}
}
