/*
 * xUnit tests that open frmTestDeclare from a shown main window and compare its labels and boxes
 * with values read through .NET: host name, primary screen size, today's date, environment
 * variables and the pointer position. xUnit makes a new class instance for each test, so each test
 * has its own frmMain. Dispose closes the form the test opened, then disposes the main window.
 */
using System;
using System.Linq;
using System.Reflection;
using System.Windows.Forms;
using Xunit;

namespace AlroVik.Tests
{
	/// <summary>
	/// frmTestDeclare's calls of Windows functions, which reach the native stand-in in stubs/winapi.
	/// </summary>
	public class DeclareTests : IDisposable
	{
		private readonly frmMain main = new frmMain();
		/// <summary>
		/// Assigned inside each test rather than in the constructor, so the first test can capture
		/// any message box shown while the form opens.
		/// </summary>
		private frmTestDeclare form;

		public DeclareTests()
		{
			main.Show();
		}

		public void Dispose()
		{
			form.Close();
			main.Dispose();
		}

		[Fact]
		public void OpeningShowsThisMachineWithoutAnErrorBox()
		{
			// Answering collects every message box shown while the form loads, so an empty list
			// means loading showed no error box.
			Assert.Empty(FormDriver.Answering(() => form = FormDriver.Open<frmTestDeclare>(main)));
			Assert.Equal(System.Net.Dns.GetHostName(), form.LabelComputerName.Text);
			System.Drawing.Rectangle screen = Screen.PrimaryScreen.Bounds;
			Assert.Equal("Screen Area = " + screen.Width + " by " + screen.Height + " pixels", form.LabelScreenArea.Text);
			Assert.Matches(@"^Number of buttons on mouse = [1-9][0-9]*$", form.LabelNumberButtonsMouse.Text);
			DateTime today = DateTime.Today;
			// Day, month and year are joined with no zero padding, so a single-digit day or month
			// appears without a leading zero.
			Assert.Equal("Date = " + today.Day + "/" + today.Month + "/" + today.Year, form.LabelDate.Text);
			Assert.Matches(@"^Time = \d+:\d+:\d+\.\d+$", form.LabelTime.Text);
		}

		[Fact]
		public void EnvironmentTimeMouseAndTheOtherCallsWork()
		{
			form = FormDriver.Open<frmTestDeclare>(main);
			form.txtVariableName.Text = "HOME";
			form.CmdGetEnv.PerformClick();
			Assert.Equal(Environment.GetEnvironmentVariable("HOME"), form.txtGetEnv.Text);
			form.txtVariableName.Text = "NOT_SET_ANYWHERE";
			form.CmdGetEnv.PerformClick();
			Assert.Equal("", form.txtGetEnv.Text.Trim());

			form.LabelTime.Text = "";
			form.CmdGetLocalTime.PerformClick();
			Assert.StartsWith("Time = ", form.LabelTime.Text);

			// OnMouseMove is protected, so reflection calls it to run the form's mouse-move code
			// without moving the real pointer. The expected labels use Cursor.Position, with
			// client coordinates in brackets. Str puts a space before zero or positive numbers, so
			// a pointer X of 10 reads "X =  10".
			typeof(Control).GetMethod("OnMouseMove", BindingFlags.NonPublic | BindingFlags.Instance).Invoke(form, new object[] { new MouseEventArgs(MouseButtons.None, 0, 1, 1, 0) });
			System.Drawing.Point pointer = Cursor.Position;
			System.Drawing.Point client = form.PointToClient(pointer);
			Assert.Equal("X = " + Microsoft.VisualBasic.Conversion.Str(pointer.X) + "  (" + client.X + ")", form.LabelX.Text);
			Assert.Equal("Y = " + Microsoft.VisualBasic.Conversion.Str(pointer.Y) + "  (" + client.Y + ")", form.LabelY.Text);

			// These buttons are only checked to run without a message box; what they display is
			// not compared.
			Assert.Empty(FormDriver.Answering(() =>
			{
				form.BtnRedraw.PerformClick();
				form.CmdMsgBox.PerformClick();
				form.CmdShellExecute.PerformClick();
				form.CmdShellExecute2.PerformClick();
			}));
		}
	}
}
