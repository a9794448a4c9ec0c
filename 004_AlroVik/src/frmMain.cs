/*
 * Main window of the program: each Click handler shows the default instance of one test form, read
 * through that form's static InstancePtr property, so the window holds no state of its own and
 * only routes button clicks to forms. The tests find each button under the name "cmd" followed by
 * the form's type name and expect the button's text to equal that type name. Renaming a button,
 * its text or a form therefore breaks FormDriver.Open and FrmMainTests.
 */
using System;
using System.Windows.Forms;

namespace AlroVik
{
	/// <summary>
	/// The main window: one button for each test form, which shows that form's default instance.
	/// </summary>
	public partial class frmMain : Form
	{
		public frmMain()
		{
			InitializeComponent();
		}

		/// <summary>
		/// Show on a form that is already visible leaves it open. FrmMainTests presses every button
		/// twice, closing the form in between, so InstancePtr must hand back a form that can be
		/// shown again after Close.
		/// </summary>
		private void cmdForm2_Click(object eventSender, EventArgs eventArgs)
		{
			Form2.InstancePtr.Show();
		}

		private void cmdForm3_Click(object eventSender, EventArgs eventArgs)
		{
			Form3.InstancePtr.Show();
		}

		private void cmdfrmTestCommonDialog_Click(object eventSender, EventArgs eventArgs)
		{
			frmTestCommonDialog.InstancePtr.Show();
		}

		private void cmdfrmTestDate_Click(object eventSender, EventArgs eventArgs)
		{
			frmTestDate.InstancePtr.Show();
		}

		private void cmdfrmTestDeclare_Click(object eventSender, EventArgs eventArgs)
		{
			frmTestDeclare.InstancePtr.Show();
		}

		private void cmdfrmTestFontProperty_Click(object eventSender, EventArgs eventArgs)
		{
			frmTestFontProperty.InstancePtr.Show();
		}

		private void cmdfrmTestFormProperty_Click(object eventSender, EventArgs eventArgs)
		{
			frmTestFormProperty.InstancePtr.Show();
		}

		private void cmdfrmTestListBox_Click(object eventSender, EventArgs eventArgs)
		{
			frmTestListBox.InstancePtr.Show();
		}

		private void cmdfrmTestModuleClass_Click(object eventSender, EventArgs eventArgs)
		{
			frmTestModuleClass.InstancePtr.Show();
		}

		private void cmdfrmTestOnError_Click(object eventSender, EventArgs eventArgs)
		{
			frmTestOnError.InstancePtr.Show();
		}

		private void cmdfrmTestPrinter_Click(object eventSender, EventArgs eventArgs)
		{
			frmTestPrinter.InstancePtr.Show();
		}

		private void cmdfrmTestSelect_Click(object eventSender, EventArgs eventArgs)
		{
			frmTestSelect.InstancePtr.Show();
		}

		private void cmdfrmTestStatusBar_Click(object eventSender, EventArgs eventArgs)
		{
			frmTestStatusBar.InstancePtr.Show();
		}

		private void cmdfrmTestString_Click(object eventSender, EventArgs eventArgs)
		{
			frmTestString.InstancePtr.Show();
		}

		private void cmdfrmTestTimer_Click(object eventSender, EventArgs eventArgs)
		{
			frmTestTimer.InstancePtr.Show();
		}

		private void cmdfrmTestTypeCast_Click(object eventSender, EventArgs eventArgs)
		{
			frmTestTypeCast.InstancePtr.Show();
		}
	}
}
