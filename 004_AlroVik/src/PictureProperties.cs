using System.Drawing;

namespace AlroVik
{
	/// <summary>
	/// The drawing settings that the drawing helpers of VBtoConverter read, with VB6's defaults.
	/// </summary>
	internal class PictureProperties
	{
		internal static PictureProperties LastPictureProps = new PictureProperties();

		internal int DrawWidth = 1;
		internal int DrawStyle = 0;
		internal int FillStyle = 1;
		internal Color FillColor = Color.Black;
	}
}
