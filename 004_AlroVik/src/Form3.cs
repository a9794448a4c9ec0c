/*
 * Gives Form3 a lazily created default instance. The constructor claims that slot only if it is
 * empty and no form is open yet, and InstancePtr creates a form on first read.
 */
using Microsoft.VisualBasic.CompilerServices;
using System.Windows.Forms;

namespace AlroVik
{
	public partial class Form3 : System.Windows.Forms.Form
	{
		public Form3()
		{
			InitializeComponent();
			if (_InstancePtr == null && System.Windows.Forms.Application.OpenForms.Count == 0)
				_InstancePtr = this;
		}
		/// <summary>
		/// Default instance for Forms
		/// </summary>
		#region Default Instance

		protected static Form3 _InstancePtr;
		public static Form3 InstancePtr
		{
			get
			{
				if (_InstancePtr == null)
					_InstancePtr = new Form3();
				return _InstancePtr;
			}
		}
		#endregion
	}
}
