using System;
using System.ComponentModel;
using System.Windows.Forms;
using System.Drawing;

namespace AlroVik
{
    public partial class frmTestFormProperty : global::System.Windows.Forms.Form
    {
        public global::System.Windows.Forms.Button CmdMoveMe;
        public global::System.Windows.Forms.GroupBox FrameDefaultProperties;
        public global::System.Windows.Forms.TrackBar dpSlider;
        public global::System.Windows.Forms.ProgressBar dpProgressBar;
        public global::System.Windows.Forms.Timer dpTimer;
        public global::System.Windows.Forms.HScrollBar HScroll1;
        public global::System.Windows.Forms.ComboBox dpCombo;
        public global::System.Windows.Forms.RadioButton dpOption;
        public global::System.Windows.Forms.CheckBox dpCheck;
        public global::System.Windows.Forms.Button dpCommand;
        public global::System.Windows.Forms.TextBox dpText;
        public global::System.Windows.Forms.Label dpLabel;
        public global::System.Windows.Forms.TextBox TextH;
        public global::System.Windows.Forms.TextBox TextW;
        public global::System.Windows.Forms.TextBox TextT;
        public global::System.Windows.Forms.Button CmdSetLTWH;
        public global::System.Windows.Forms.TextBox TextL;
        public global::System.Windows.Forms.Button CmdGetLTWH;
        public global::System.Windows.Forms.Button CmdGetCaption;
        public global::System.Windows.Forms.TextBox TextNewCaption;
        public global::System.Windows.Forms.Button CmdSetCaption;
        public global::System.Windows.Forms.Button CmdSetWindowState;
        public global::System.Windows.Forms.Label Label3;
        public global::System.Windows.Forms.Label Label2;
        public global::System.Windows.Forms.Label Label1;
        private global::System.ComponentModel.Container components;

        public frmTestFormProperty()
            : base()
        {
            //This call is required by the Windows Form Designer.
            InitializeComponent();
            if (_InstancePtr == null && global::System.Windows.Forms.Application.OpenForms.Count == 0)
                _InstancePtr = this;
        }

        static protected frmTestFormProperty _InstancePtr;
        public static frmTestFormProperty InstancePtr
        {
            get
            {
                if (_InstancePtr == null) _InstancePtr = new frmTestFormProperty();
                return _InstancePtr;
            }
        }

        #region "Upgrade Support "
        protected override void Dispose(bool disposing)
        {
            if (this == _InstancePtr)
            {
                _InstancePtr = null;
            }
            if (disposing)
            {
                if (components != null)
                    components.Dispose();
            }
            base.Dispose(disposing);
        }
        #endregion
        #region "Windows Form Designer generated code "
        private void InitializeComponent() 
        {
            System.Resources.ResourceManager resources = new global::System.Resources.ResourceManager(typeof(frmTestFormProperty));
            this.CmdMoveMe = new System.Windows.Forms.Button();
            this.FrameDefaultProperties = new System.Windows.Forms.GroupBox();
            this.dpSlider = new System.Windows.Forms.TrackBar();
            this.dpProgressBar = new System.Windows.Forms.ProgressBar();
            this.dpTimer = new System.Windows.Forms.Timer();
            this.HScroll1 = new System.Windows.Forms.HScrollBar();
            this.dpCombo = new System.Windows.Forms.ComboBox();
            this.dpOption = new System.Windows.Forms.RadioButton();
            this.dpCheck = new System.Windows.Forms.CheckBox();
            this.dpCommand = new System.Windows.Forms.Button();
            this.dpText = new System.Windows.Forms.TextBox();
            this.dpLabel = new System.Windows.Forms.Label();
            this.TextH = new System.Windows.Forms.TextBox();
            this.TextW = new System.Windows.Forms.TextBox();
            this.TextT = new System.Windows.Forms.TextBox();
            this.CmdSetLTWH = new System.Windows.Forms.Button();
            this.TextL = new System.Windows.Forms.TextBox();
            this.CmdGetLTWH = new System.Windows.Forms.Button();
            this.CmdGetCaption = new System.Windows.Forms.Button();
            this.TextNewCaption = new System.Windows.Forms.TextBox();
            this.CmdSetCaption = new System.Windows.Forms.Button();
            this.CmdSetWindowState = new System.Windows.Forms.Button();
            this.Label3 = new System.Windows.Forms.Label();
            this.Label2 = new System.Windows.Forms.Label();
            this.Label1 = new System.Windows.Forms.Label();
            this.SuspendLayout();
            // 
            // CmdMoveMe
            // 
            this.CmdMoveMe.Name = "CmdMoveMe";
            this.CmdMoveMe.TabIndex = 23;
            this.CmdMoveMe.Text = "Move Me !!!";
            this.CmdMoveMe.BackColor = System.Drawing.SystemColors.Control;
            this.CmdMoveMe.ForeColor = System.Drawing.SystemColors.ControlText;
            this.CmdMoveMe.Location = new System.Drawing.Point(16, 235);
            this.CmdMoveMe.Size = new System.Drawing.Size(163, 25);
            this.CmdMoveMe.Click += new System.EventHandler(CmdMoveMe_Click);
            // 
            // FrameDefaultProperties
            // 
            this.FrameDefaultProperties.Controls.Add(this.dpSlider);
            this.FrameDefaultProperties.Controls.Add(this.dpProgressBar);
            this.FrameDefaultProperties.Controls.Add(this.HScroll1);
            this.FrameDefaultProperties.Controls.Add(this.dpCombo);
            this.FrameDefaultProperties.Controls.Add(this.dpOption);
            this.FrameDefaultProperties.Controls.Add(this.dpCheck);
            this.FrameDefaultProperties.Controls.Add(this.dpCommand);
            this.FrameDefaultProperties.Controls.Add(this.dpText);
            this.FrameDefaultProperties.Controls.Add(this.dpLabel);
            this.FrameDefaultProperties.Name = "FrameDefaultProperties";
            this.FrameDefaultProperties.TabIndex = 13;
            this.FrameDefaultProperties.Text = "Test Default Property";
            this.FrameDefaultProperties.BackColor = System.Drawing.SystemColors.Control;
            this.FrameDefaultProperties.ForeColor = System.Drawing.SystemColors.ControlText;
            this.FrameDefaultProperties.Location = new System.Drawing.Point(16, 316);
            this.FrameDefaultProperties.Size = new System.Drawing.Size(438, 171);
            // 
            // dpSlider
            // 
            this.dpSlider.Name = "dpSlider";
            this.dpSlider.TabIndex = 22;
            this.dpSlider.Location = new System.Drawing.Point(162, 65);
            this.dpSlider.Minimum = 0;
            this.dpSlider.Maximum = 10;
            this.dpSlider.BackColor = System.Drawing.SystemColors.Control;
            this.dpSlider.AutoSize = false;
            this.dpSlider.Size = new System.Drawing.Size(114, 25);
            // 
            // dpProgressBar
            // 
            this.dpProgressBar.Name = "dpProgressBar";
            this.dpProgressBar.TabIndex = 21;
            this.dpProgressBar.Location = new System.Drawing.Point(170, 97);
            this.dpProgressBar.Size = new System.Drawing.Size(244, 17);
            this.dpProgressBar.Minimum = 0;
            this.dpProgressBar.Maximum = 10;
            // 
            // dpTimer
            // 
            this.dpTimer.Enabled = false;
            this.dpTimer.Interval = 1;
            // 
            // HScroll1
            // 
            this.HScroll1.Name = "HScroll1";
            this.HScroll1.TabStop = true;
            this.HScroll1.TabIndex = 20;
            this.HScroll1.Location = new System.Drawing.Point(299, 65);
            this.HScroll1.Size = new System.Drawing.Size(114, 17);
            this.HScroll1.Minimum = 0;
            this.HScroll1.Maximum = 7;
            this.HScroll1.LargeChange = 1;
            // 
            // dpCombo
            // 
            this.dpCombo.Name = "dpCombo";
            this.dpCombo.TabIndex = 19;
            this.dpCombo.Text = "ComboBox";
            this.dpCombo.BackColor = System.Drawing.SystemColors.Window;
            this.dpCombo.ForeColor = System.Drawing.SystemColors.WindowText;
            this.dpCombo.Location = new System.Drawing.Point(267, 24);
            this.dpCombo.Size = new System.Drawing.Size(122, 21);
            // 
            // dpOption
            // 
            this.dpOption.Name = "dpOption";
            this.dpOption.TabIndex = 18;
            this.dpOption.Text = "OptionButton";
            this.dpOption.BackColor = System.Drawing.SystemColors.Control;
            this.dpOption.ForeColor = System.Drawing.SystemColors.ControlText;
            this.dpOption.Location = new System.Drawing.Point(16, 65);
            this.dpOption.Size = new System.Drawing.Size(114, 17);
            // 
            // dpCheck
            // 
            this.dpCheck.Name = "dpCheck";
            this.dpCheck.TabIndex = 17;
            this.dpCheck.Text = "CheckBox";
            this.dpCheck.BackColor = System.Drawing.SystemColors.Control;
            this.dpCheck.ForeColor = System.Drawing.SystemColors.ControlText;
            this.dpCheck.Location = new System.Drawing.Point(16, 89);
            this.dpCheck.Size = new System.Drawing.Size(122, 25);
            // 
            // dpCommand
            // 
            this.dpCommand.Name = "dpCommand";
            this.dpCommand.TabIndex = 16;
            this.dpCommand.Text = "Test Default Properties";
            this.dpCommand.BackColor = System.Drawing.SystemColors.Control;
            this.dpCommand.ForeColor = System.Drawing.SystemColors.ControlText;
            this.dpCommand.Location = new System.Drawing.Point(283, 129);
            this.dpCommand.Size = new System.Drawing.Size(147, 33);
            this.dpCommand.Click += new System.EventHandler(dpCommand_Click);
            // 
            // dpText
            // 
            this.dpText.Name = "dpText";
            this.dpText.TabIndex = 15;
            this.dpText.Text = "TextBox";
            this.dpText.BackColor = System.Drawing.SystemColors.Window;
            this.dpText.ForeColor = System.Drawing.SystemColors.WindowText;
            this.dpText.Location = new System.Drawing.Point(113, 24);
            this.dpText.Size = new System.Drawing.Size(139, 25);
            // 
            // dpLabel
            // 
            this.dpLabel.Name = "dpLabel";
            this.dpLabel.TabIndex = 14;
            this.dpLabel.Text = "Label";
            this.dpLabel.BackColor = System.Drawing.SystemColors.Control;
            this.dpLabel.ForeColor = System.Drawing.SystemColors.ControlText;
            this.dpLabel.Location = new System.Drawing.Point(16, 32);
            this.dpLabel.Size = new System.Drawing.Size(90, 17);
            // 
            // TextH
            // 
            this.TextH.Name = "TextH";
            this.TextH.TabIndex = 9;
            this.TextH.Text = "";
            this.TextH.BackColor = System.Drawing.SystemColors.Window;
            this.TextH.ForeColor = System.Drawing.SystemColors.WindowText;
            this.TextH.TextAlign = System.Windows.Forms.HorizontalAlignment.Right;
            this.TextH.Location = new System.Drawing.Point(356, 179);
            this.TextH.Size = new System.Drawing.Size(50, 20);
            // 
            // TextW
            // 
            this.TextW.Name = "TextW";
            this.TextW.TabIndex = 8;
            this.TextW.Text = "";
            this.TextW.BackColor = System.Drawing.SystemColors.Window;
            this.TextW.ForeColor = System.Drawing.SystemColors.WindowText;
            this.TextW.TextAlign = System.Windows.Forms.HorizontalAlignment.Right;
            this.TextW.Location = new System.Drawing.Point(299, 179);
            this.TextW.Size = new System.Drawing.Size(50, 20);
            // 
            // TextT
            // 
            this.TextT.Name = "TextT";
            this.TextT.TabIndex = 7;
            this.TextT.Text = "";
            this.TextT.BackColor = System.Drawing.SystemColors.Window;
            this.TextT.ForeColor = System.Drawing.SystemColors.WindowText;
            this.TextT.TextAlign = System.Windows.Forms.HorizontalAlignment.Right;
            this.TextT.Location = new System.Drawing.Point(243, 179);
            this.TextT.Size = new System.Drawing.Size(50, 20);
            // 
            // CmdSetLTWH
            // 
            this.CmdSetLTWH.Name = "CmdSetLTWH";
            this.CmdSetLTWH.TabIndex = 6;
            this.CmdSetLTWH.Text = "Set Left Top Width Height";
            this.CmdSetLTWH.BackColor = System.Drawing.SystemColors.Control;
            this.CmdSetLTWH.ForeColor = System.Drawing.SystemColors.ControlText;
            this.CmdSetLTWH.Location = new System.Drawing.Point(16, 194);
            this.CmdSetLTWH.Size = new System.Drawing.Size(163, 25);
            this.CmdSetLTWH.Click += new System.EventHandler(CmdSetLTWH_Click);
            // 
            // TextL
            // 
            this.TextL.Name = "TextL";
            this.TextL.TabIndex = 5;
            this.TextL.Text = "";
            this.TextL.BackColor = System.Drawing.SystemColors.Window;
            this.TextL.ForeColor = System.Drawing.SystemColors.WindowText;
            this.TextL.TextAlign = System.Windows.Forms.HorizontalAlignment.Right;
            this.TextL.Location = new System.Drawing.Point(186, 179);
            this.TextL.Size = new System.Drawing.Size(50, 20);
            // 
            // CmdGetLTWH
            // 
            this.CmdGetLTWH.Name = "CmdGetLTWH";
            this.CmdGetLTWH.TabIndex = 4;
            this.CmdGetLTWH.Text = "Get Left Top Width Height";
            this.CmdGetLTWH.BackColor = System.Drawing.SystemColors.Control;
            this.CmdGetLTWH.ForeColor = System.Drawing.SystemColors.ControlText;
            this.CmdGetLTWH.Location = new System.Drawing.Point(16, 162);
            this.CmdGetLTWH.Size = new System.Drawing.Size(163, 25);
            this.CmdGetLTWH.Click += new System.EventHandler(CmdGetLTWH_Click);
            // 
            // CmdGetCaption
            // 
            this.CmdGetCaption.Name = "CmdGetCaption";
            this.CmdGetCaption.TabIndex = 3;
            this.CmdGetCaption.Text = "Get Caption";
            this.CmdGetCaption.BackColor = System.Drawing.SystemColors.Control;
            this.CmdGetCaption.ForeColor = System.Drawing.SystemColors.ControlText;
            this.CmdGetCaption.Location = new System.Drawing.Point(16, 73);
            this.CmdGetCaption.Size = new System.Drawing.Size(163, 25);
            this.CmdGetCaption.Click += new System.EventHandler(CmdGetCaption_Click);
            // 
            // TextNewCaption
            // 
            this.TextNewCaption.Name = "TextNewCaption";
            this.TextNewCaption.TabIndex = 2;
            this.TextNewCaption.Text = "New Caption";
            this.TextNewCaption.BackColor = System.Drawing.SystemColors.Window;
            this.TextNewCaption.ForeColor = System.Drawing.SystemColors.WindowText;
            this.TextNewCaption.Location = new System.Drawing.Point(186, 107);
            this.TextNewCaption.Size = new System.Drawing.Size(268, 20);
            // 
            // CmdSetCaption
            // 
            this.CmdSetCaption.Name = "CmdSetCaption";
            this.CmdSetCaption.TabIndex = 1;
            this.CmdSetCaption.Text = "Set Caption";
            this.CmdSetCaption.BackColor = System.Drawing.SystemColors.Control;
            this.CmdSetCaption.ForeColor = System.Drawing.SystemColors.ControlText;
            this.CmdSetCaption.Location = new System.Drawing.Point(16, 105);
            this.CmdSetCaption.Size = new System.Drawing.Size(163, 25);
            this.CmdSetCaption.Click += new System.EventHandler(CmdSetCaption_Click);
            // 
            // CmdSetWindowState
            // 
            this.CmdSetWindowState.Name = "CmdSetWindowState";
            this.CmdSetWindowState.TabIndex = 0;
            this.CmdSetWindowState.Text = "Set WindowState";
            this.CmdSetWindowState.BackColor = System.Drawing.SystemColors.Control;
            this.CmdSetWindowState.ForeColor = System.Drawing.SystemColors.ControlText;
            this.CmdSetWindowState.Location = new System.Drawing.Point(16, 275);
            this.CmdSetWindowState.Size = new System.Drawing.Size(163, 25);
            this.CmdSetWindowState.Click += new System.EventHandler(CmdSetWindowState_Click);
            // 
            // Label3
            // 
            this.Label3.Name = "Label3";
            this.Label3.TabIndex = 12;
            this.Label3.Text = "The sample demonstrates a conversion of some Form and Controls properties by BrideLor software.";
            this.Label3.BackColor = System.Drawing.SystemColors.Control;
            this.Label3.ForeColor = System.Drawing.SystemColors.ControlText;
            this.Label3.Location = new System.Drawing.Point(32, 16);
            this.Label3.Size = new System.Drawing.Size(389, 41);
            this.Label3.TextAlign = System.Drawing.ContentAlignment.TopCenter;
            // 
            // Label2
            // 
            this.Label2.Name = "Label2";
            this.Label2.TabIndex = 11;
            this.Label2.Text = "Width, Height";
            this.Label2.BackColor = System.Drawing.SystemColors.Control;
            this.Label2.ForeColor = System.Drawing.SystemColors.ControlText;
            this.Label2.Location = new System.Drawing.Point(316, 162);
            this.Label2.Size = new System.Drawing.Size(82, 17);
            // 
            // Label1
            // 
            this.Label1.Name = "Label1";
            this.Label1.TabIndex = 10;
            this.Label1.Text = "Left, Top";
            this.Label1.BackColor = System.Drawing.SystemColors.Control;
            this.Label1.ForeColor = System.Drawing.SystemColors.ControlText;
            this.Label1.Location = new System.Drawing.Point(218, 162);
            this.Label1.Size = new System.Drawing.Size(58, 17);
            // 
            // frmTestFormProperty
            // 
            this.ClientSize = new System.Drawing.Size(463, 494);
            this.Controls.Add(this.CmdMoveMe);
            this.Controls.Add(this.FrameDefaultProperties);
            this.Controls.Add(this.TextH);
            this.Controls.Add(this.TextW);
            this.Controls.Add(this.TextT);
            this.Controls.Add(this.CmdSetLTWH);
            this.Controls.Add(this.TextL);
            this.Controls.Add(this.CmdGetLTWH);
            this.Controls.Add(this.CmdGetCaption);
            this.Controls.Add(this.TextNewCaption);
            this.Controls.Add(this.CmdSetCaption);
            this.Controls.Add(this.CmdSetWindowState);
            this.Controls.Add(this.Label3);
            this.Controls.Add(this.Label2);
            this.Controls.Add(this.Label1);
            this.Name = "frmTestFormProperty";
            this.BackColor = System.Drawing.SystemColors.Control;
            this.ForeColor = System.Drawing.SystemColors.ControlText;
            this.Text = "Test Form Property";
            this.MinimizeBox = true;
            this.MaximizeBox = true;
            this.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen;
            this.Load += new System.EventHandler(frmTestFormProperty_Load);
            this.Activated += new System.EventHandler(frmTestFormProperty_Activated);
            this.FrameDefaultProperties.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.dpSlider)).EndInit();
            this.ResumeLayout(false);
        }
        #endregion 
    }
}
