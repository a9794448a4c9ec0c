/*
 * A test form whose buttons read a number from TextXYZ and hand it, or fixed strings, to
 * Module1Name, Module2Name, Module3Name and a fresh Class1Name object, then show any result in a
 * message box. The number is always parsed the same way: double.Parse on the current culture, then
 * narrowed to float. Text that is not a number makes double.Parse throw before any module or class
 * is touched.
 */
using System;
using System.Windows.Forms;

namespace AlroVik
{
	public partial class frmTestModuleClass : Form
	{
		public int fPublic;
		private int fPrivate;
		private int fDim;

		private struct myType0
		{
			public float x;
			public int c;
			public string S;
		}

		private myType0 mt1 = default(myType0);

		public frmTestModuleClass()
		{
			InitializeComponent();
			// The form becomes the shared instance only if none is set yet and no form is open
			// yet.
			if (_InstancePtr == null && System.Windows.Forms.Application.OpenForms.Count == 0)
			{
				_InstancePtr = this;
			}
		}

		private void frmTestModuleClass_Load(object eventSender, System.EventArgs eventArgs)
		{

			mt1.S = "mt1 As myType0";
			myType0 mt2 = default(myType0);
			mt2.S = "mt2 As myType0";

		}

		public void CmdCallFunctionFromModule1_Click(object eventSender, System.EventArgs eventArgs)
		{
			Module1Name.Module1Func1("Hello 1");
		}

		public void CmdCallSubFromModule2_Click(object eventSender, System.EventArgs eventArgs)
		{
			Module2Name.Module2Sub1("Hello 2");
		}

		private void CmdSetXYZtoModule3_Click(object eventSender, System.EventArgs eventArgs)
		{
			// With the designer default "1" this passes 1.0f; narrowing to float can round values
			// such as 0.1.
			float x = System.Convert.ToSingle(double.Parse(TextXYZ.Text));
			Module3Name.SetXYZ(x);
		}

		private void CmdGetDistfromModule3_Click(object eventSender, System.EventArgs eventArgs)
		{
			double Dist = Module3Name.GetDist();
			System.Windows.Forms.MessageBox.Show("Dist= " + Microsoft.VisualBasic.Conversion.Str(Dist));
		}

		private void CmdTestClass1_Click(object eventSender, System.EventArgs eventArgs)
		{
			Module2Name.mtModule2Public.Price = 1d;
			Class1Name cl1 = new Class1Name();
			// A new Class1Name is built on every click, so nothing set here carries over to the
			// next click.
			float x = System.Convert.ToSingle(double.Parse(TextXYZ.Text));
			cl1.xx = x;
			// Reads xx back after setting it and shows both values in an Exclamation box when they
			// differ.
			if (cl1.xx != x)
			{
				System.Windows.Forms.MessageBox.Show(Microsoft.VisualBasic.Conversion.Str(cl1.xx) + " <> " + Microsoft.VisualBasic.Conversion.Str(x), "Error", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Exclamation);
			}
			cl1.SetXYZ(x);
			double Dist = cl1.GetDist();
			System.Windows.Forms.MessageBox.Show("Dist= " + Microsoft.VisualBasic.Conversion.Str(Dist));
		}
	}
}
