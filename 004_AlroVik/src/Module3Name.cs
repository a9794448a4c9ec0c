using System;

namespace AlroVik
{
	/// <summary>
	/// A point kept by the module: SetXYZ gives its three coordinates one value and GetDist is its
	/// distance from the origin.
	/// </summary>
	public class Module3Name
	{
		public struct myPoint2D
		{
			public float x;
		}

		public struct myPoint3D
		{
			public float xx;
			public float yy;
			public float zz;

			public void SetXYZ(float x)
			{
				xx = x;
				yy = x;
				zz = x;
			}

			public double GetDist()
			{
				return Math.Sqrt((double)xx * xx + (double)yy * yy + (double)zz * zz);
			}
		}

		private static myPoint3D mtPoint;

		public static void SetXYZ(float x)
		{
			mtPoint.SetXYZ(x);
		}

		public static double GetDist()
		{
			return mtPoint.GetDist();
		}
	}
}
