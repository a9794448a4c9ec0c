/*
 * Holds the form's designer-built layout and its shared-instance support. InstancePtr returns the
 * stored form or creates one on first read. Dispose clears that reference so a later read builds a
 * new form.
 */
using System;
using System.Windows.Forms;
using System.Drawing;

namespace AlroVik
{
	public partial class frmTestModuleClass : Form
	{
        #region Upgrade Support 
		/// <summary>
		/// Set by the first constructed form (see the Logic half) or by the InstancePtr getter.
		/// </summary>
		protected static frmTestModuleClass _InstancePtr = null;

		public static frmTestModuleClass InstancePtr
		{
			get
			{
				if (_InstancePtr == null)
					_InstancePtr = new frmTestModuleClass();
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
		public System.Windows.Forms.Button CmdTestClass1;
		public System.Windows.Forms.Button CmdGetDistfromModule3;
		public System.Windows.Forms.TextBox TextXYZ;
		public System.Windows.Forms.Button CmdSetXYZtoModule3;
		public System.Windows.Forms.Button CmdCallSubFromModule2;
		public System.Windows.Forms.Button CmdCallFunctionFromModule1;
		public System.Windows.Forms.Label Label1;

		/// <summary>
		/// Clean up any resources being used.
		/// </summary>
		protected override void Dispose(bool disposing)
		{
            // Clearing this first keeps InstancePtr from handing out a disposed form.
            if (_InstancePtr == this)
            {
                _InstancePtr = null;
            }
			// Components are released only on explicit disposal, not from the finalizer path.
			if (disposing)
			{
                if (components != null)
                    components.Dispose();
			}
			base.Dispose(disposing);
		}

        /// <summary>
        /// Builds the controls and wires each button's Click to a handler in the Logic half.
        /// TextXYZ starts as "1", so those handlers parse 1 unless the user edits it.
        /// </summary>
        private void InitializeComponent()
        {
            System.Resources.ResourceManager resources = new System.Resources.ResourceManager(typeof(frmTestModuleClass));
            this.CmdTestClass1 = new System.Windows.Forms.Button();
            this.CmdGetDistfromModule3 = new System.Windows.Forms.Button();
            this.TextXYZ = new System.Windows.Forms.TextBox();
            this.CmdSetXYZtoModule3 = new System.Windows.Forms.Button();
            this.CmdCallSubFromModule2 = new System.Windows.Forms.Button();
            this.CmdCallFunctionFromModule1 = new System.Windows.Forms.Button();
            this.Label1 = new System.Windows.Forms.Label();
            this.SuspendLayout();
            // 
            // CmdTestClass1
            // 
            this.CmdTestClass1.BackColor = System.Drawing.SystemColors.Control;
            this.CmdTestClass1.ForeColor = System.Drawing.SystemColors.ControlText;
            this.CmdTestClass1.Location = new System.Drawing.Point(8, 154);
            this.CmdTestClass1.Name = "CmdTestClass1";
            this.CmdTestClass1.Size = new System.Drawing.Size(357, 33);
            this.CmdTestClass1.TabIndex = 5;
            this.CmdTestClass1.Text = "Set  (X,Y,Z)  to Class 1 && Get  Dist(X,Y,Z)  from Class 1";
            this.CmdTestClass1.Click += new System.EventHandler(this.CmdTestClass1_Click);
            // 
            // CmdGetDistfromModule3
            // 
            this.CmdGetDistfromModule3.BackColor = System.Drawing.SystemColors.Control;
            this.CmdGetDistfromModule3.ForeColor = System.Drawing.SystemColors.ControlText;
            this.CmdGetDistfromModule3.Location = new System.Drawing.Point(194, 105);
            this.CmdGetDistfromModule3.Name = "CmdGetDistfromModule3";
            this.CmdGetDistfromModule3.Size = new System.Drawing.Size(171, 33);
            this.CmdGetDistfromModule3.TabIndex = 3;
            this.CmdGetDistfromModule3.Text = "Get  Dist(X,Y,Z)  from Module 3";
            this.CmdGetDistfromModule3.Click += new System.EventHandler(this.CmdGetDistfromModule3_Click);
            // 
            // TextXYZ
            // 
            this.TextXYZ.BackColor = System.Drawing.SystemColors.Window;
            this.TextXYZ.ForeColor = System.Drawing.SystemColors.WindowText;
            this.TextXYZ.Location = new System.Drawing.Point(81, 73);
            this.TextXYZ.Name = "TextXYZ";
            this.TextXYZ.Size = new System.Drawing.Size(33, 19);
            this.TextXYZ.TabIndex = 4;
            this.TextXYZ.Text = "1";
            // 
            // CmdSetXYZtoModule3
            // 
            this.CmdSetXYZtoModule3.BackColor = System.Drawing.SystemColors.Control;
            this.CmdSetXYZtoModule3.ForeColor = System.Drawing.SystemColors.ControlText;
            this.CmdSetXYZtoModule3.Location = new System.Drawing.Point(8, 105);
            this.CmdSetXYZtoModule3.Name = "CmdSetXYZtoModule3";
            this.CmdSetXYZtoModule3.Size = new System.Drawing.Size(171, 33);
            this.CmdSetXYZtoModule3.TabIndex = 2;
            this.CmdSetXYZtoModule3.Text = "Set  (X,Y,Z)  to Module 3";
            this.CmdSetXYZtoModule3.Click += new System.EventHandler(this.CmdSetXYZtoModule3_Click);
            // 
            // CmdCallSubFromModule2
            // 
            this.CmdCallSubFromModule2.BackColor = System.Drawing.SystemColors.Control;
            this.CmdCallSubFromModule2.ForeColor = System.Drawing.SystemColors.ControlText;
            this.CmdCallSubFromModule2.Location = new System.Drawing.Point(194, 16);
            this.CmdCallSubFromModule2.Name = "CmdCallSubFromModule2";
            this.CmdCallSubFromModule2.Size = new System.Drawing.Size(171, 33);
            this.CmdCallSubFromModule2.TabIndex = 1;
            this.CmdCallSubFromModule2.Text = "Call Sub from Module 2";
            this.CmdCallSubFromModule2.Click += new System.EventHandler(this.CmdCallSubFromModule2_Click);
            // 
            // CmdCallFunctionFromModule1
            // 
            this.CmdCallFunctionFromModule1.BackColor = System.Drawing.SystemColors.Control;
            this.CmdCallFunctionFromModule1.ForeColor = System.Drawing.SystemColors.ControlText;
            this.CmdCallFunctionFromModule1.Location = new System.Drawing.Point(8, 16);
            this.CmdCallFunctionFromModule1.Name = "CmdCallFunctionFromModule1";
            this.CmdCallFunctionFromModule1.Size = new System.Drawing.Size(171, 33);
            this.CmdCallFunctionFromModule1.TabIndex = 0;
            this.CmdCallFunctionFromModule1.Text = "Call Function from Module 1";
            this.CmdCallFunctionFromModule1.Click += new System.EventHandler(this.CmdCallFunctionFromModule1_Click);
            // 
            // Label1
            // 
            this.Label1.BackColor = System.Drawing.SystemColors.Control;
            this.Label1.Font = new System.Drawing.Font("MS Sans Serif", 8.25F, ((System.Drawing.FontStyle.Bold | System.Drawing.FontStyle.Bold)), System.Drawing.GraphicsUnit.Point, ((byte)(204)));
            this.Label1.ForeColor = System.Drawing.SystemColors.ControlText;
            this.Label1.Location = new System.Drawing.Point(16, 73);
            this.Label1.Name = "Label1";
            this.Label1.Size = new System.Drawing.Size(58, 17);
            this.Label1.TabIndex = 6;
            this.Label1.Text = "X=Y=Z=";
            // 
            // frmTestModuleClass
            // 
            this.BackColor = System.Drawing.SystemColors.Control;
            this.ForeColor = System.Drawing.SystemColors.ControlText;
            this.ClientSize = new System.Drawing.Size(374, 196);
            this.Controls.Add(this.CmdTestClass1);
            this.Controls.Add(this.CmdGetDistfromModule3);
            this.Controls.Add(this.TextXYZ);
            this.Controls.Add(this.CmdSetXYZtoModule3);
            this.Controls.Add(this.CmdCallSubFromModule2);
            this.Controls.Add(this.CmdCallFunctionFromModule1);
            this.Controls.Add(this.Label1);
            this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle;
            this.MaximizeBox = false;
            this.MinimizeBox = false;
            this.Name = "frmTestModuleClass";
            this.StartPosition = System.Windows.Forms.FormStartPosition.WindowsDefaultLocation;
            this.Text = "Test Module & Class";
            this.Load += new System.EventHandler(this.frmTestModuleClass_Load);
            this.Label1.ResumeLayout(false);
            this.ResumeLayout(false);
        }
        #endregion 
    }
}
