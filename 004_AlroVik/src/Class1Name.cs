namespace AlroVik
{
	/// <summary>
	/// A point of its own, like Module3Name's: xx is its X coordinate.
	/// </summary>
	public class Class1Name
	{
		private Module3Name.myPoint3D mtPoint;

		public float xx
		{
			get { return mtPoint.xx; }
			set { mtPoint.xx = value; }
		}

		public void SetXYZ(float x)
		{
			mtPoint.SetXYZ(x);
		}

		public double GetDist()
		{
			return mtPoint.GetDist();
		}
	}
}
