/*
 * Shows the current date and time several ways in a read-only text box and rebuilds that text on
 * every timer tick. Each tick, TimerNow_Tick writes the date and time lines to Text1 and then
 * calls TestTypecastDate, which appends lines that turn the current moment into OLE Automation
 * numbers and a string and back again. Both methods format through myDateToString, and InstancePtr
 * hands out one shared form.
 */
using System;
using System.Drawing;
using System.Windows.Forms;
using Microsoft.VisualBasic;
using VB = Microsoft.VisualBasic;
using Microsoft.VisualBasic.Compatibility;

namespace AlroVik
{
	public class frmTestDate
		: System.Windows.Forms.Form
	{

		/// <summary>
		/// Formats day/month/year and hour:minute:second with no zero padding and two spaces
		/// between them, in that order whatever the culture; day 5, month 3, hour 9, minute 7,
		/// second 3 give "5/3/&lt;year&gt;  9:7:3".
		/// </summary>
		string myDateToString(DateTime dt)
		{
			string buf = "";
			string str1 = "";
			string str2 = "";
			str1 = dt.Day + "/" + dt.Month + "/" + dt.Year;
			str2 = dt.Hour+":"+ dt.Minute + ":" + dt.Second;
			buf = str1 + "  " + str2 ;
			return buf;
		}

		private void TimerNow_Tick(System.Object eventSender, System.EventArgs eventArgs)
		{
			string buf = "";
			DateTime Now = DateTime.Now;
			string strWeekDay = "";
			// Time$
			buf = "Time:      " + myDateToString(VB.DateAndTime.TimeOfDay);

			// Date$
			buf = buf + "\r\nDate:      " + myDateToString(DateTime.Today);

			// Now
			DateTime Today = DateTime.Today;
			// Rebuilds the moment from numbers: today's whole-day serial plus the time of day as a
			// fraction of a day, so 12:00 adds 0.5.
			Now = DateTime.FromOADate(Today.ToOADate() + VB.DateAndTime.TimeOfDay.ToOADate());
			buf = buf + "\r\nDate+Time: " + myDateToString(Now);
			
			// Reset to the real clock, so the Now line and the weekday below come from
			// DateTime.Now and not from the rebuilt value.
			Now = DateTime.Now;
			buf = buf + "\r\nNow:       " + myDateToString(Now);

			// Weekday
			
			switch (Now.DayOfWeek)
			{
				case System.DayOfWeek.Sunday : 
					strWeekDay = "Sunday"; 
					break;
				case System.DayOfWeek.Monday : 
					strWeekDay = "Monday"; 
					break;
				case System.DayOfWeek.Tuesday : 
					strWeekDay = "Tuesday"; 
					break;
				case System.DayOfWeek.Wednesday : 
					strWeekDay = "Wednesday"; 
					break;
				case System.DayOfWeek.Thursday : 
					strWeekDay = "Thursday"; 
					break;
				case System.DayOfWeek.Friday : 
					strWeekDay = "Friday"; 
					break;
				case System.DayOfWeek.Saturday : 
					strWeekDay = "Saturday"; 
					break;
				default :
					strWeekDay = "UnknownDay";
					break;
			}
			buf = buf + "\r\nWeekday: " + strWeekDay;

			//Date$
			buf = buf + "\r\nDate$:   " + DateTime.Today.ToShortDateString();

			//Time$
			buf = buf + "\r\nTime$:   " + VB.DateAndTime.TimeOfDay.ToLongTimeString();

			// TestTypecastDate appends to Text1, so this assignment has to come first or the
			// appended lines would be overwritten.
			Text1.Text = buf;

			TestTypecastDate();

			buf += "x";
			buf = "x" + buf;
			buf = "ax";

		}

		/// <summary>
		/// Converts the current moment to a double, single and int OLE Automation value and to a
		/// string, then turns each back into a DateTime, appending both sets of lines to Text1.
		/// </summary>
		void TestTypecastDate()
		{
			DateTime D1;
			string buf = "";
			int n;
			Single f;
			double d;
			string s = "";


			//Getting a current date
			D1 = DateTime.Now;

			buf = buf + "\r\nStr(Now)  :  " + D1.ToString();		//// Convert it to a string
			buf = buf + "\r\nStr(Now)  :  " + DateTime.Now.ToString();		//// Convert it to a string

			////Converting for comparsion
			d = D1.ToOADate();
			// A single keeps about seven significant digits, so most of the time-of-day fraction
			// is lost; the int cast truncates it away and keeps only the day, which converts back
			// to midnight.
			f = (float) D1.ToOADate();
			n = (int) D1.ToOADate();
			s = Convert.ToString(D1);	////Another way to conver to a string

			////compare typecast results
			buf = buf + "\r\nNow to Long:    " + Conversion.Str(n);
			buf = buf + "\r\nNow to Single:  " + Conversion.Str(f);
			buf = buf + "\r\nNow to Double:  " + Conversion.Str(d);
			buf = buf + "\r\nNow to String:   " + s.ToString();
			////-----------
			buf += "\r\n";

			////converting of specefied values back to date
			D1 = DateTime.FromOADate(22848.0);
			int tttt = 22848;
			D1 = DateTime.FromOADate(tttt);
			buf = buf + "\r\nTypecast from 22848:   " + myDateToString(D1);
			D1 = DateTime.FromOADate(n);
			buf = buf + "\r\nTypecast from Long:    " + myDateToString(D1);
			D1 = DateTime.FromOADate(f);
			buf = buf + "\r\nTypecast from Single:  " + myDateToString(D1);
			D1 = DateTime.FromOADate(d);
			buf = buf + "\r\nTypecast from Double:  " + myDateToString(D1);
			// Parse reads the string that Convert.ToString produced under the same culture, so the
			// round trip keeps the date and time down to the second.
			D1 = DateTime.Parse(s);
			buf = buf + "\r\nTypecast from String:  " + myDateToString(D1);
			Text1.Text = Text1.Text + "\r\n" + buf;
		}
        public frmTestDate()
        {
            InitializeComponent();
            // Only a form built while none is shared and no form is open becomes the shared
            // instance.
            if (_InstancePtr == null && Application.OpenForms.Count == 0)
                _InstancePtr = this;
        }
        //Required by the Windows Form Designer
        private System.ComponentModel.IContainer components;
        public System.Windows.Forms.Timer TimerNow;
        public System.Windows.Forms.TextBox Text1;
        public System.Windows.Forms.Label Label1;
        //NOTE: The following procedure is required by the Windows Form Designer
        //It can be modified using the Windows Form Designer.  
        //Do not modify it using the code editor.

        static protected frmTestDate _InstancePtr;
        public static frmTestDate InstancePtr
        {
            get
            {
                if (_InstancePtr == null)
                    _InstancePtr = new frmTestDate();
                return _InstancePtr;
            }
        }
        /// <summary>
        /// Clearing the shared reference makes the next InstancePtr call build a new form instead
        /// of returning a disposed one.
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
        /// The timer is enabled here with a 300 ms interval, so the text is rebuilt about three
        /// times a second.
        /// </summary>
        private void InitializeComponent()
        {
            System.Resources.ResourceManager resources = new System.Resources.ResourceManager(typeof(frmTestDate));
            this.components = new System.ComponentModel.Container();
            this.TimerNow = new System.Windows.Forms.Timer(this.components);
            this.Text1 = new System.Windows.Forms.TextBox();
            this.Label1 = new System.Windows.Forms.Label();
            this.SuspendLayout();
            //
            //TimerNow
            //
            this.TimerNow.Enabled = true;
            this.TimerNow.Interval = 300;
            this.TimerNow.Tick += new System.EventHandler(this.TimerNow_Tick);
            //
            //Text1
            //
            this.Text1.BackColor = System.Drawing.SystemColors.Window;
            this.Text1.ForeColor = System.Drawing.SystemColors.WindowText;
            this.Text1.Location = new System.Drawing.Point(8, 49);
            this.Text1.Multiline = true;
            this.Text1.Name = "Text1";
            this.Text1.ReadOnly = true;
            this.Text1.Size = new System.Drawing.Size(438, 349);
            this.Text1.TabIndex = 0;
            this.Text1.Text = "";
            this.Text1.Font = new Font("Courier", 9.75f, FontStyle.Regular, GraphicsUnit.Point, ((byte)(204)));
            //
            //Label1
            //
            this.Label1.BackColor = System.Drawing.SystemColors.Control;
            this.Label1.ForeColor = System.Drawing.SystemColors.ControlText;
            this.Label1.Location = new System.Drawing.Point(24, 8);
            this.Label1.Name = "Label1";
            this.Label1.Size = new System.Drawing.Size(406, 33);
            this.Label1.TabIndex = 1;
            this.Label1.Text = 
@"The sample demonstrates a conversion of some functions and properties for Date (and Time) by BrideLor software. ";
            this.Label1.TextAlign = ContentAlignment.TopCenter;
            //
            //frmTestDate
            //
            this.BackColor = System.Drawing.SystemColors.Control;
            this.ClientSize = new System.Drawing.Size(453, 409);
            this.Controls.Add(this.Text1);
            this.Controls.Add(this.Label1);
            this.ForeColor = System.Drawing.SystemColors.ControlText;
            this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle;
            this.Name = "frmTestDate";
            this.MinimizeBox = false;
            this.MaximizeBox = false;
            this.StartPosition = FormStartPosition.CenterParent;
            this.Text = "Test Date/Time";
            this.Text1.ResumeLayout(false);
            this.ResumeLayout(false);
        }
    }
}
