/*
 * Holds shared static data: an error string and one stored number exposed through two properties
 * with different scales.
 */
using System;
using System.Windows.Forms;

namespace AlroVik
{
	public class mdlCommonVars
	{
		public static string ErrorsString;
		private static double mxValue;
		/// <summary>
		/// Reading returns double the stored value, so setting 5 then reading gives 10.
		/// </summary>
		public static double extProp {
		    get {
                double extPropRet = default(double);
				extPropRet = 2 * mxValue;
				return extPropRet;
            }
			set {
				mxValue = value;
			}
		}


		public static int extPropI {
			get {
				int extPropRet = default(int);
				// Convert.ToInt16 rounds to the nearest even integer, so a stored 2.5 gives 7.5
				// and then 8, and it throws past the Int16 range.
				extPropRet = Convert.ToInt16(3 * mxValue);
				return extPropRet;
			}
			set {
				mxValue = value;
			}
		}

		public static void xSub1(int iValue)
		{
			xSub2(iValue);
		}

		public static void xSub2(int iValue)
		{
		}
    }
}
