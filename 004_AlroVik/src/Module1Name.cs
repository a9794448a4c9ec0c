/*
 * Static helpers that show text in an OK message box with an information icon. Module1Func1 also
 * sets a price on a local value and a version on a shared member of Module2Name, then always
 * returns true.
 */
namespace AlroVik
{
	using System;

	using Microsoft.VisualBasic;

	public class Module1Name
	{

	static private void PrivateSub(string buf, string titl)
	{
		System.Windows.Forms.MessageBox.Show(buf, titl, System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Asterisk);
	}

	public static void mySub(string buf, string titl)
	{
		PrivateSub(buf, titl);
	}

	public static bool Module1Func1(string buf)
	{
		bool Module1Func1 = false;
		Module2Name.myType c = default(Module2Name.myType);
		c.Price = 12.3;
		Module2Name.mtModule2Public.Version = 1.1;
		mySub(buf, "from Module1");
		Module1Func1 = true;
		return Module1Func1;
	}
} // Module1Name
} // AlroVik
