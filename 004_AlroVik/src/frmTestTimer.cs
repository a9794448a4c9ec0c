/*
 * Builds a timer demo dialog with two independent panels. In the upper panel two tick counters run
 * at intervals read from text boxes, and each check box switches its timer on or off. The interval
 * box can be edited only while its timer is off. In the lower panel a one-second clock counts
 * elapsed seconds in lTime and shows them as minutes and seconds through ShowTime. A static
 * _InstancePtr keeps the first form that was created, and Dispose clears it.
 */
using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;
using Microsoft.VisualBasic.Compatibility;
using Microsoft.VisualBasic;

namespace AlroVik
{
	public class frmTestTimer
		: System.Windows.Forms.Form
	{
		#region "Windows Form Designer generated code"

		public frmTestTimer()
			: base()
		{
			//This call is required by the Windows Form Designer.
			InitializeComponent();
			// The instance is recorded only if no field is set and no form is open yet, so a later
			// form does not replace the one already recorded.
			if (object.ReferenceEquals(_InstancePtr, null) && (System.Windows.Forms.Application.OpenForms.Count == 0))
			{
				//The first time a form is created, the reference will be saved in _InstancePtr
				_InstancePtr = this;
			}
		}
		public static frmTestTimer InstancePtr
		{
			get
			{
				// Creates a form on first access when none is recorded; the constructor then
				// records it, since no other form is open.
				if (object.ReferenceEquals(_InstancePtr, null))
				{
					_InstancePtr = new frmTestTimer();
				}
				return _InstancePtr;
			}
		}
		//Form overrides dispose to clean up the component list.
		protected override void Dispose(bool Disposing)
		{
			//Form is terminating
			if (object.ReferenceEquals(_InstancePtr, this))
				_InstancePtr = null;
			if (Disposing)
			{
				if ((components != null))
					components.Dispose();
			}
			base.Dispose(Disposing);
		}

		//NOTE: The following procedure is required by the Windows Form Designer
		//It can be modified using the Windows Form Designer.
		//Do not modify it using the code editor.
        public System.Windows.Forms.GroupBox Frame2;
        public System.Windows.Forms.Timer TimerClock;
        public System.Windows.Forms.Button CmdStart;
        public System.Windows.Forms.Button CmdReset;
        public System.Windows.Forms.Label IDC_TIME;
        public System.Windows.Forms.GroupBox Frame1;
        public System.Windows.Forms.Timer Timer1;
        public System.Windows.Forms.CheckBox cbTimer1;
        public System.Windows.Forms.Timer Timer2;
        public System.Windows.Forms.TextBox txtTimer1;
        public System.Windows.Forms.TextBox txtTimer1Interval;
        public System.Windows.Forms.TextBox txtTimer2Interval;
        public System.Windows.Forms.TextBox txtTimer2;
        public System.Windows.Forms.CheckBox cbTimer2;
        public System.Windows.Forms.Button CommandReset;
        public System.Windows.Forms.Label Label1;
        public System.Windows.Forms.Label Label2;
        public System.Windows.Forms.Label Label3;
        private System.ComponentModel.Container components;

		private void InitializeComponent()
		{
			System.Resources.ResourceManager resources = new System.Resources.ResourceManager(typeof(frmTestTimer));
			this.Frame2 = new System.Windows.Forms.GroupBox();
			this.components = new System.ComponentModel.Container();
			this.TimerClock = new System.Windows.Forms.Timer(this.components);
			this.CmdStart = new System.Windows.Forms.Button();
			this.CmdReset = new System.Windows.Forms.Button();
			this.IDC_TIME = new System.Windows.Forms.Label();
			this.Frame1 = new System.Windows.Forms.GroupBox();
			this.Timer1 = new System.Windows.Forms.Timer(this.components);
			this.cbTimer1 = new System.Windows.Forms.CheckBox();
			this.Timer2 = new System.Windows.Forms.Timer(this.components);
			this.txtTimer1 = new System.Windows.Forms.TextBox();
			this.txtTimer1Interval = new System.Windows.Forms.TextBox();
			this.txtTimer2Interval = new System.Windows.Forms.TextBox();
			this.txtTimer2 = new System.Windows.Forms.TextBox();
			this.cbTimer2 = new System.Windows.Forms.CheckBox();
			this.CommandReset = new System.Windows.Forms.Button();
			this.Label1 = new System.Windows.Forms.Label();
			this.Label2 = new System.Windows.Forms.Label();
			this.Label3 = new System.Windows.Forms.Label();
			this.SuspendLayout();
			//
			//Frame2
			//
			this.Frame2.Controls.Add(this.CmdStart);
			this.Frame2.Controls.Add(this.CmdReset);
			this.Frame2.Controls.Add(this.IDC_TIME);
			this.Frame2.Name = "Frame2";
			this.Frame2.TabIndex = 8;
			this.Frame2.Location = new System.Drawing.Point(8, 194);
			this.Frame2.Size = new System.Drawing.Size(373, 98);
			this.Frame2.Text = "Test \"Clock\"";
			this.Frame2.BackColor = System.Drawing.SystemColors.Control;
			this.Frame2.ForeColor = System.Drawing.SystemColors.ControlText;
			//
			//TimerClock
			//
			this.TimerClock.Enabled = false;
			this.TimerClock.Interval = 1000;
			this.TimerClock.Tick += new System.EventHandler(this.TimerClock_Tick);
			//
			//CmdStart
			//
			this.CmdStart.Name = "CmdStart";
			this.CmdStart.TabIndex = 9;
			this.CmdStart.Location = new System.Drawing.Point(210, 28);
			this.CmdStart.Size = new System.Drawing.Size(66, 29);
			this.CmdStart.Text = "Start";
			this.CmdStart.BackColor = System.Drawing.SystemColors.Control;
			this.CmdStart.ForeColor = System.Drawing.SystemColors.ControlText;
			this.CmdStart.Click += new System.EventHandler(this.CmdStart_Click);
			//
			//CmdReset
			//
			this.CmdReset.Name = "CmdReset";
			this.CmdReset.TabIndex = 10;
			this.CmdReset.Location = new System.Drawing.Point(291, 28);
			this.CmdReset.Size = new System.Drawing.Size(66, 29);
			this.CmdReset.Text = "Reset";
			this.CmdReset.BackColor = System.Drawing.SystemColors.Control;
			this.CmdReset.ForeColor = System.Drawing.SystemColors.ControlText;
			this.CmdReset.Click += new System.EventHandler(this.CmdReset_Click);
			//
			//IDC_TIME
			//
			this.IDC_TIME.Name = "IDC_TIME";
			this.IDC_TIME.TabIndex = 14;
			this.IDC_TIME.Location = new System.Drawing.Point(16, 24);
			this.IDC_TIME.Size = new System.Drawing.Size(183, 62);
			this.IDC_TIME.Text = "00:00";
			this.IDC_TIME.BackColor = System.Drawing.Color.FromArgb(0, 0, 0);
			this.IDC_TIME.ForeColor = System.Drawing.Color.FromArgb(0, 255, 0);
			this.IDC_TIME.TextAlign = System.Drawing.ContentAlignment.TopCenter;
			this.IDC_TIME.Font = new System.Drawing.Font("Arial", 36F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, (byte) 0);
			//
			//Frame1
			//
			this.Frame1.Controls.Add(this.cbTimer1);
			this.Frame1.Controls.Add(this.txtTimer1);
			this.Frame1.Controls.Add(this.txtTimer1Interval);
			this.Frame1.Controls.Add(this.txtTimer2Interval);
			this.Frame1.Controls.Add(this.txtTimer2);
			this.Frame1.Controls.Add(this.cbTimer2);
			this.Frame1.Controls.Add(this.CommandReset);
			this.Frame1.Controls.Add(this.Label1);
			this.Frame1.Controls.Add(this.Label2);
			this.Frame1.Name = "Frame1";
			this.Frame1.TabIndex = 0;
			this.Frame1.Location = new System.Drawing.Point(8, 57);
			this.Frame1.Size = new System.Drawing.Size(373, 122);
			this.Frame1.Text = "Test1";
			this.Frame1.BackColor = System.Drawing.SystemColors.Control;
			this.Frame1.ForeColor = System.Drawing.SystemColors.ControlText;
			//
			//Timer1
			//
			this.Timer1.Enabled = true;
			this.Timer1.Interval = 200;
			this.Timer1.Tick += new System.EventHandler(this.Timer1_Tick);
			//
			//cbTimer1
			//
			this.cbTimer1.Name = "cbTimer1";
			this.cbTimer1.TabIndex = 1;
			this.cbTimer1.Location = new System.Drawing.Point(16, 47);
			this.cbTimer1.Size = new System.Drawing.Size(74, 25);
			this.cbTimer1.Text = "Timer1";
			this.cbTimer1.BackColor = System.Drawing.SystemColors.Control;
			this.cbTimer1.ForeColor = System.Drawing.SystemColors.ControlText;
			this.cbTimer1.Checked = true;
			this.cbTimer1.CheckState = System.Windows.Forms.CheckState.Checked;
			this.cbTimer1.Click += new System.EventHandler(this.cbTimer1_Click);
			//
			//Timer2
			//
			this.Timer2.Enabled = true;
			this.Timer2.Interval = 200;
			this.Timer2.Tick += new System.EventHandler(this.Timer2_Tick);
			//
			//txtTimer1
			//
			this.txtTimer1.Name = "txtTimer1";
			this.txtTimer1.TabIndex = 5;
			this.txtTimer1.Location = new System.Drawing.Point(194, 49);
			this.txtTimer1.Size = new System.Drawing.Size(82, 19);
			this.txtTimer1.Text = "";
			this.txtTimer1.BackColor = System.Drawing.SystemColors.Window;
			this.txtTimer1.ForeColor = System.Drawing.SystemColors.WindowText;
			this.txtTimer1.ReadOnly = true;
			//
			//txtTimer1Interval
			//
			this.txtTimer1Interval.Name = "txtTimer1Interval";
			this.txtTimer1Interval.Enabled = false;
			this.txtTimer1Interval.TabIndex = 3;
			this.txtTimer1Interval.TextAlign = System.Windows.Forms.HorizontalAlignment.Right;
			this.txtTimer1Interval.Location = new System.Drawing.Point(97, 49);
			this.txtTimer1Interval.Size = new System.Drawing.Size(74, 19);
			this.txtTimer1Interval.Text = "250";
			this.txtTimer1Interval.BackColor = System.Drawing.SystemColors.Window;
			this.txtTimer1Interval.ForeColor = System.Drawing.SystemColors.WindowText;
			//
			//txtTimer2Interval
			//
			this.txtTimer2Interval.Name = "txtTimer2Interval";
			this.txtTimer2Interval.Enabled = false;
			this.txtTimer2Interval.TabIndex = 4;
			this.txtTimer2Interval.TextAlign = System.Windows.Forms.HorizontalAlignment.Right;
			this.txtTimer2Interval.Location = new System.Drawing.Point(97, 81);
			this.txtTimer2Interval.Size = new System.Drawing.Size(74, 19);
			this.txtTimer2Interval.Text = "900";
			this.txtTimer2Interval.BackColor = System.Drawing.SystemColors.Window;
			this.txtTimer2Interval.ForeColor = System.Drawing.SystemColors.WindowText;
			//
			//txtTimer2
			//
			this.txtTimer2.Name = "txtTimer2";
			this.txtTimer2.TabIndex = 6;
			this.txtTimer2.Location = new System.Drawing.Point(194, 81);
			this.txtTimer2.Size = new System.Drawing.Size(82, 19);
			this.txtTimer2.Text = "";
			this.txtTimer2.BackColor = System.Drawing.SystemColors.Window;
			this.txtTimer2.ForeColor = System.Drawing.SystemColors.WindowText;
			this.txtTimer2.ReadOnly = true;
			//
			//cbTimer2
			//
			this.cbTimer2.Name = "cbTimer2";
			this.cbTimer2.TabIndex = 2;
			this.cbTimer2.Location = new System.Drawing.Point(16, 77);
			this.cbTimer2.Size = new System.Drawing.Size(74, 25);
			this.cbTimer2.Text = "Timer2";
			this.cbTimer2.BackColor = System.Drawing.SystemColors.Control;
			this.cbTimer2.ForeColor = System.Drawing.SystemColors.ControlText;
			this.cbTimer2.Checked = true;
			this.cbTimer2.CheckState = System.Windows.Forms.CheckState.Checked;
			this.cbTimer2.Click += new System.EventHandler(this.cbTimer2_Click);
			//
			//CommandReset
			//
			this.CommandReset.Name = "CommandReset";
			this.CommandReset.TabIndex = 7;
			this.CommandReset.Location = new System.Drawing.Point(291, 49);
			this.CommandReset.Size = new System.Drawing.Size(66, 53);
			this.CommandReset.Text = "Reset";
			this.CommandReset.BackColor = System.Drawing.SystemColors.Control;
			this.CommandReset.ForeColor = System.Drawing.SystemColors.ControlText;
			this.CommandReset.Click += new System.EventHandler(this.CommandReset_Click);
			//
			//Label1
			//
			this.Label1.Name = "Label1";
			this.Label1.TabIndex = 13;
			this.Label1.Location = new System.Drawing.Point(97, 24);
			this.Label1.Size = new System.Drawing.Size(82, 17);
			this.Label1.Text = "Interval [msec]";
			this.Label1.BackColor = System.Drawing.SystemColors.Control;
			this.Label1.ForeColor = System.Drawing.SystemColors.ControlText;
			//
			//Label2
			//
			this.Label2.Name = "Label2";
			this.Label2.TabIndex = 12;
			this.Label2.Location = new System.Drawing.Point(194, 24);
			this.Label2.Size = new System.Drawing.Size(66, 17);
			this.Label2.Text = "Counter";
			this.Label2.BackColor = System.Drawing.SystemColors.Control;
			this.Label2.ForeColor = System.Drawing.SystemColors.ControlText;
			//
			//Label3
			//
			this.Label3.Name = "Label3";
			this.Label3.TabIndex = 11;
			this.Label3.Location = new System.Drawing.Point(16, 8);
			this.Label3.Size = new System.Drawing.Size(365, 41);
			this.Label3.Text = "The sample demonstrates a conversion of Timer properties and Event-handlers by VBto software.";
			this.Label3.BackColor = System.Drawing.SystemColors.Control;
			this.Label3.ForeColor = System.Drawing.Color.FromArgb(128, 0, 0);
			this.Label3.TextAlign = System.Drawing.ContentAlignment.TopCenter;
			//
			//frmTestTimer
			//
			this.ClientSize = new System.Drawing.Size(389, 302);
			this.Controls.Add(this.Frame2);
			this.Controls.Add(this.Frame1);
			this.Controls.Add(this.Label3);
			this.Name = "frmTestTimer";
			this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog;
			this.BackColor = System.Drawing.SystemColors.Control;
			this.ForeColor = System.Drawing.SystemColors.ControlText;
			this.ShowInTaskbar = false;
			this.MinimizeBox = false;
			this.MaximizeBox = false;
			this.StartPosition = System.Windows.Forms.FormStartPosition.WindowsDefaultLocation;
			this.Load += new System.EventHandler(this.frmTestTimer_Load);
			this.Text = "Test Timer";
			this.IDC_TIME.ResumeLayout(false);
			this.Frame2.ResumeLayout(false);
			this.Frame1.ResumeLayout(false);
			this.ResumeLayout(false);
		}
		#endregion
		static protected frmTestTimer _InstancePtr = null;

		private int CounterTimer1;

		private int CounterTimer2;

		private int lTime;

		private void frmTestTimer_Load(Object eventSender, EventArgs eventArgs)
		{
			ResetInterval();

			// ResetInterval first replaces the designer's 200 ms with the text-box values (250 and
			// 900), and only then are the timers started to match their check boxes.
			Timer1.Enabled = cbTimer1.Checked;
			Timer2.Enabled = cbTimer2.Checked;
		}

		private void ResetInterval()
		{
			// The text is parsed as double and rounded, so "250.6" gives 251. Empty or non-numeric
			// text, or a value below 1, which Timer.Interval rejects, leaves that interval as it was.
			if (Information.IsNumeric(txtTimer1Interval.Text) && double.Parse(txtTimer1Interval.Text) >= 1)
				Timer1.Interval = System.Convert.ToInt32(double.Parse(txtTimer1Interval.Text));
			// The same rule as for Timer1 applies here.
			if (Information.IsNumeric(txtTimer2Interval.Text) && double.Parse(txtTimer2Interval.Text) >= 1)
				Timer2.Interval = System.Convert.ToInt32(double.Parse(txtTimer2Interval.Text));
		}

		private void cbTimer1_Click(Object eventSender, EventArgs eventArgs)
		{
			// By the time Click fires, the check box has already toggled, so bCheck holds the new
			// state.
			System.Boolean bCheck = cbTimer1.Checked;

			// ResetInterval reapplies both text boxes, so this click also updates Timer2's
			// interval from its box.
			ResetInterval();
			Timer1.Enabled = bCheck;
			txtTimer1.Enabled = bCheck;
			// The interval box is editable only while the timer is off; the edited value takes
			// effect on the next check.
			txtTimer1Interval.Enabled = !txtTimer1.Enabled;
		}

		private void Timer1_Tick(Object eventSender, EventArgs eventArgs)
		{
			CounterTimer1++;
			// Conversion.Str puts a leading space before positive numbers, so the box reads " 1",
			// " 2" and so on.
			txtTimer1.Text = Conversion.Str(CounterTimer1);
		}

		private void cbTimer2_Click(Object eventSender, EventArgs eventArgs)
		{
			System.Boolean bCheck = cbTimer2.Checked;

			ResetInterval();
			Timer2.Enabled = bCheck;
			txtTimer2.Enabled = bCheck;
			txtTimer2Interval.Enabled = !txtTimer2.Enabled;
		}

		private void Timer2_Tick(Object eventSender, EventArgs eventArgs)
		{

			CounterTimer2++;
			txtTimer2.Text = Conversion.Str(CounterTimer2);
		}

		public void CommandReset_Click(Object eventSender, EventArgs eventArgs)
		{
			// The timers keep running, so each box blanks out and then shows " 1" on its next
			// tick.
			CounterTimer1 = 0;
			txtTimer1.Text = "";
			CounterTimer2 = 0;
			txtTimer2.Text = "";
		}

		private void CmdStart_Click(Object eventSender, EventArgs eventArgs)
		{
			TimerClock.Enabled = !TimerClock.Enabled;
			if (TimerClock.Enabled)
				CmdStart.Text = "Stop";
			else
				CmdStart.Text = "Start";
		}

		/// <summary>
		/// The clock is reset to "00:00" but not stopped; if it is running, it keeps counting from
		/// zero.
		/// </summary>
		private void CmdReset_Click(Object eventSender, EventArgs eventArgs)
		{
			lTime = 0;
			ShowTime();
		}

		private void TimerClock_Tick(Object eventSender, EventArgs eventArgs)
		{
			lTime++;
			ShowTime();
		}

		private void ShowTime()
		{
			int lMinute = 0;
			int lSecond = 0;

			// The minute comes from VBtoConverter.Int of lTime/60.0. For lTime = 125 that is
			// Int(2.083…), and the second is 125 % 60 = 5.
			lMinute = VBtoConverter.Int(lTime / 60.0);
			lSecond = lTime % 60;
			IDC_TIME.Text = VBtoConverter.vbFormat(lMinute, "00") + ":" + VBtoConverter.vbFormat(lSecond, "00");
		}


	}
}
