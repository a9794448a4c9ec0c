using System;
using System.Drawing;
using System.Linq;
using System.Reflection;
using System.Windows.Forms;
using Xunit;

namespace AlroVik.Tests
{
	/// <summary>
	/// The jobs of the test forms, each opened from the main window as a user opens it.
	/// </summary>
	public class TestFormsTests : IDisposable
	{
		private readonly frmMain main = new frmMain();

		public TestFormsTests()
		{
			main.Show();
		}

		public void Dispose()
		{
			foreach (Form form in Application.OpenForms.Cast<Form>().ToList())
				form.Close();
			main.Dispose();
		}

		[Fact]
		public void TypeCastRunsEveryCheckOk()
		{
			frmTestTypeCast form = FormDriver.Open<frmTestTypeCast>(main);
			var boxes = FormDriver.Answering(form.CmdTestTypeCast.PerformClick);
			string[] lines = form.ListBoxResults.Items.Cast<string>().ToArray();
			Assert.NotEmpty(lines);
			Assert.All(lines, line => Assert.StartsWith("Ok on test", line));
			Assert.Contains("All Tests is Ok", boxes.Single());
		}

		[Fact]
		public void TimerBoxesCountAndTheClockShowsMinutesAndSeconds()
		{
			frmTestTimer form = FormDriver.Open<frmTestTimer>(main);
			FormDriver.Pump(1000);
			Assert.True(int.Parse(form.txtTimer1.Text) >= 2);
			FormDriver.Click(form.cbTimer1);
			form.CommandReset.PerformClick();
			FormDriver.Pump(1000);
			Assert.Equal("", form.txtTimer1.Text);
			Assert.NotEqual("", form.txtTimer2.Text);

			form.CmdStart.PerformClick();
			Assert.Equal("Stop", form.CmdStart.Text);
			typeof(frmTestTimer).GetField("lTime", BindingFlags.NonPublic | BindingFlags.Instance).SetValue(form, 124);
			FormDriver.Pump(1200);
			Assert.Equal("02:05", form.IDC_TIME.Text);
			form.CmdStart.PerformClick();
			form.CmdReset.PerformClick();
			Assert.Equal("00:00", form.IDC_TIME.Text);
			Assert.Equal("Start", form.CmdStart.Text);
		}

		[Fact]
		public void FontChangesReachTheSamplesAndTheCaption()
		{
			frmTestFontProperty form = FormDriver.Open<frmTestFontProperty>(main);
			form.CmdSizePlus.PerformClick();
			Assert.Contains(";  Size= 11.75", form.FrameTest.Text);
			Assert.Equal(11.75f, form.EdtTest.Font.Size);
			form.CmdSizeMinus.PerformClick();
			Assert.Equal(9.75f, form.LblTest.Font.Size);

			foreach (var box in new[] { Tuple.Create(form.cbBold, FontStyle.Bold, ";  Bold"), Tuple.Create(form.cbItalic, FontStyle.Italic, ";  Italic"), Tuple.Create(form.cbStrikethrough, FontStyle.Strikeout, ";  Strikethrough"), Tuple.Create(form.cbUnderline, FontStyle.Underline, ";  Underline") })
			{
				for (int click = 0; click < 2; click++)
				{
					FormDriver.Click(box.Item1);
					Assert.Equal(box.Item1.Checked, (form.CmdTest.Font.Style & box.Item2) != 0);
					Assert.Equal(box.Item1.Checked, (form.LblTest.Font.Style & box.Item2) != 0);
					Assert.Equal(box.Item1.Checked, form.FrameTest.Text.Contains(box.Item3));
				}
			}

			form.ComboFontName.SelectedItem = "Courier New";
			Assert.Equal(new Font("Courier New", 10).Name, form.OptTest.Font.Name);
			Assert.StartsWith("\"" + form.LblTest.Font.Name + "\"", form.FrameTest.Text);

			form.CmdBackColorBlue.PerformClick();
			form.CmdForeColorRed.PerformClick();
			Assert.Equal(Color.Blue, form.CmdTest.BackColor);
			Assert.Equal(Color.Red, form.OptTest.ForeColor);
		}

		[Fact]
		public void ModulesAndClassShowTheirBoxesAndDistances()
		{
			frmTestModuleClass form = FormDriver.Open<frmTestModuleClass>(main);
			Assert.Equal(new[] { "Hello 1", "Hello 2" }, FormDriver.Answering(() =>
			{
				form.CmdCallFunctionFromModule1.PerformClick();
				form.CmdCallSubFromModule2.PerformClick();
			}));
			form.TextXYZ.Text = "2";
			form.CmdSetXYZtoModule3.PerformClick();
			form.TextXYZ.Text = "1";
			Assert.Equal(new[] { "Dist= " + Microsoft.VisualBasic.Conversion.Str(Math.Sqrt(12)), "Dist= " + Microsoft.VisualBasic.Conversion.Str(Math.Sqrt(3)) }, FormDriver.Answering(() =>
			{
				form.CmdGetDistfromModule3.PerformClick();
				form.CmdTestClass1.PerformClick();
			}));

			form.TextXYZ.Text = "x";
			MethodInfo setXYZ = typeof(frmTestModuleClass).GetMethod("CmdSetXYZtoModule3_Click", BindingFlags.NonPublic | BindingFlags.Instance);
			var failure = Assert.Throws<TargetInvocationException>(() => setXYZ.Invoke(form, new object[] { null, EventArgs.Empty }));
			Assert.IsType<FormatException>(failure.InnerException);
		}
	}
}
