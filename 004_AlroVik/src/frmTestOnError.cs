/*
 * Runs error-handling demos on the same form. Loading the form, picking a test in the combo or
 * changing the denominator all reach RunTest. The tests either raise a Visual Basic error whose
 * number depends on the denominator, or divide 12 by it. Exceptions they catch are copied into Err
 * and shown by myOnException.
 */
using Microsoft.VisualBasic;
using System;
using System.ComponentModel;
using System.Windows.Forms;

namespace AlroVik
{
	public partial class frmTestOnError : System.Windows.Forms.Form
	{

		#region Default Instance

		protected static frmTestOnError _InstancePtr;
		public frmTestOnError()
		{
			InitializeComponent();
			if (_InstancePtr == null && System.Windows.Forms.Application.OpenForms.Count == 0)
				_InstancePtr = this;
		}

		public static frmTestOnError InstancePtr
		{
			get
			{
				if (_InstancePtr == null)
					_InstancePtr = new frmTestOnError();
				return _InstancePtr;
			}
		}

		#endregion

		private void frmTestOnError_Load(object eventSender, System.EventArgs eventArgs)
		{
			ComboTest.Items.Add("Test \"Raise\"");
			ComboTest.Items.Add("Test1");
			ComboTest.SelectedIndex = 1;
			RunTest();
		}
		private void ComboTest_SelectedIndexChanged(object eventSender, System.EventArgs eventArgs)
		{
			if (ComboTest.SelectedIndex == 0)
			{ Label1.Text = "Raise"; }
			else
			{ Label1.Text = "12  /  "; }
			RunTest();
		}
		private void UpDownDenom_ValueChanged(object eventSender, System.EventArgs eventArgs)
		{
			RunTest();
		}
		private void RunTest()
		{
			switch (ComboTest.SelectedIndex)
			{
				case 0: 
					TestRaise();  break;
				case 1: 
					Test1();  break;
				case 2: 
					Test2();  break;
			}
		}
		// Divides 12 by the denominator and shows the result
		private void myAction()
		{
			LabelResult.Text = "";
			// Lets the cleared label repaint before the result is computed.
			System.Windows.Forms.Application.DoEvents();
			int Denom = 0;
			int Numer = 0;
			Denom = (int)UpDownDenom.Value;
			// With Denom 3, 12.0/3 gives 4. With Denom 0, the quotient is positive infinity, and
			// Convert.ToInt32 throws OverflowException.
			Numer = System.Convert.ToInt32(Math.Round(12.0 / Denom));
			LabelResult.Text = "  = " + Conversion.Str(Numer);
		}
		// Exception handler
		private void myOnException(string NameException)
		{
			string Message = "";
			Message = "Exception \"" + NameException + "\"";
			LabelResult.Text = "  =  " + Message;
			// Number and description are added only when Err holds a non-zero error.
			if (Information.Err().Number != 0)
			{
				Message = Message + "\r\nErr.Number = " + Conversion.Str(Information.Err().Number);
				Message = Message + "\r\nErr.Description = \"" + Information.Err().Description + "\"";
			}
			MessageBox.Show(Message, NameException, MessageBoxButtons.OK, MessageBoxIcon.Error);
		}
		private void TestRaise()
		{
			try
			{ 
				int Denom = (int)UpDownDenom.Value;
				// The error number is -2147220992 plus Denom, so Denom 2 gives -2147220990. Raise
				// always throws, so the catch block always runs.
				Information.Err().Raise(-2147220992 + Denom, null, "my Exception " + Conversion.Str(Denom), null, null);
			}
			catch (Exception ex)
			{ 
				// Copies ex into Err so myOnException can read its number and description.
				Microsoft.VisualBasic.CompilerServices.ProjectData.SetProjectError(ex);
				myOnException("OnErrorRaise");

			}
		}
		private void Test1()
		{
			try
			{ 
				// A division by zero is caught and reported by myOnException
				myAction();
			}
			catch (Exception ex)
			{ 
				// As On Error does, the caught error becomes Err, so the handler reports it and not
				// an earlier one.
				Microsoft.VisualBasic.CompilerServices.ProjectData.SetProjectError(ex);
				myOnException("OnErrorLabel1");
			}
		}
		private void Test2()
		{
			try
			{
				// Any exception is discarded, so after a failure LabelResult stays as myAction
				// cleared it.
				myAction();
			}
			catch
			{
			}
		}
	}
}
