/*
 * Tests for the remaining test forms. Each test opens its form through the main window's button
 * with FormDriver.Open, then sets control values and presses buttons. It reads back labels, text
 * boxes and the message boxes that FormDriver.Answering collects. Every test gets a new frmMain,
 * shown in the constructor. Dispose copies OpenForms into a list before closing every form,
 * because closing a form removes it from that collection, then disposes the main window. Some
 * handlers and fields are private, and those tests reach them by reflection.
 */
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
		public void Form2AndForm3ShowTheirControls()
		{
			Form2 form2 = FormDriver.Open<Form2>(main);
			Assert.Equal(2, form2.ImageList1.Images.Count);
			Assert.Equal(3, form2.Toolbar1.Buttons.Count);
			Assert.Same(form2.ImageList1, form2.Toolbar1.ImageList);
			Assert.Equal(3, form2.StatusBar1.Panels.Count);
			Assert.Equal(3, form2.ListView1.Columns.Count);
			Assert.True(form2.TreeView1.Visible && form2.Slider1.Visible && form2.ProgressBar1.Visible);

			Form3 form3 = FormDriver.Open<Form3>(main);
			Assert.Equal(2, form3.ImageList1.Images.Count);
			Assert.NotNull(form3.Command1.Image);
			Assert.NotNull(form3.Command2.Image);
			Assert.Equal(3, form3.SSTab1.TabPages.Count);
			// Counts only top-level menu items that have sub-items; a top-level item with no
			// sub-items is not counted.
			Assert.Equal(3, form3.Menu.MenuItems.Cast<MenuItem>().Count(m => m.MenuItems.Count > 0));
			Assert.True(form3.StatusBar1.Visible && form3.Toolbar1.Visible);
		}

		[Fact]
		public void TypeCastRunsEveryCheckOk()
		{
			frmTestTypeCast form = FormDriver.Open<frmTestTypeCast>(main);
			// The button's PerformClick is itself the action, so the one summary box shown at the
			// end is captured. Every result line must begin with "Ok on test".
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
			// After a second of pumping, the first timer's box must show at least 2.
			Assert.True(int.Parse(form.txtTimer1.Text) >= 2);
			// With cbTimer1 unticked and then a reset, box one must stay empty for the next second
			// while box two keeps filling, so that timer stays stopped.
			FormDriver.Click(form.cbTimer1);
			form.CommandReset.PerformClick();
			FormDriver.Pump(1000);
			Assert.Equal("", form.txtTimer1.Text);
			Assert.NotEqual("", form.txtTimer2.Text);

			form.CmdStart.PerformClick();
			Assert.Equal("Stop", form.CmdStart.Text);
			// lTime is private, so reflection sets it to 124. After about a second of ticking the
			// clock reads 02:05, which is 125 seconds shown as two minutes and five seconds.
			typeof(frmTestTimer).GetField("lTime", BindingFlags.NonPublic | BindingFlags.Instance).SetValue(form, 124);
			FormDriver.Pump(1200);
			Assert.Equal("02:05", form.IDC_TIME.Text);
			form.CmdStart.PerformClick();
			form.CmdReset.PerformClick();
			Assert.Equal("00:00", form.IDC_TIME.Text);
			Assert.Equal("Start", form.CmdStart.Text);

			// An empty interval box must not stop the tick from enabling Timer1.
			form.txtTimer1Interval.Text = "";
			FormDriver.Click(form.cbTimer1);
			Assert.True(form.Timer1.Enabled);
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
				// Each box is clicked twice, so its style is checked on and off again, on the
				// button, the label and the frame caption.
				for (int click = 0; click < 2; click++)
				{
					FormDriver.Click(box.Item1);
					Assert.Equal(box.Item1.Checked, (form.CmdTest.Font.Style & box.Item2) != 0);
					Assert.Equal(box.Item1.Checked, (form.LblTest.Font.Style & box.Item2) != 0);
					Assert.Equal(box.Item1.Checked, form.FrameTest.Text.Contains(box.Item3));
				}
			}

			form.ComboFontName.SelectedItem = "Courier New";
			// The expected name comes from a new Font, so where that family is missing both sides
			// hold the platform's substitute name.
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
			// The module gets 2 and the box is then changed to 1. The module's distance is
			// therefore Str(sqrt(12)), from 2²+2²+2², and the class's is Str(sqrt(3)), from
			// 1²+1²+1².
			form.TextXYZ.Text = "2";
			form.CmdSetXYZtoModule3.PerformClick();
			form.TextXYZ.Text = "1";
			Assert.Equal(new[] { "Dist= " + Microsoft.VisualBasic.Conversion.Str(Math.Sqrt(12)), "Dist= " + Microsoft.VisualBasic.Conversion.Str(Math.Sqrt(3)) }, FormDriver.Answering(() =>
			{
				form.CmdGetDistfromModule3.PerformClick();
				form.CmdTestClass1.PerformClick();
			}));

			form.TextXYZ.Text = "x";
			// Invoke wraps the exception the handler throws in a TargetInvocationException. Its
			// inner FormatException comes from the "x" in the box.
			MethodInfo setXYZ = typeof(frmTestModuleClass).GetMethod("CmdSetXYZtoModule3_Click", BindingFlags.NonPublic | BindingFlags.Instance);
			var failure = Assert.Throws<TargetInvocationException>(() => setXYZ.Invoke(form, new object[] { null, EventArgs.Empty }));
			Assert.IsType<FormatException>(failure.InnerException);
		}

		[Fact]
		public void FormPropertiesGetAndSetCaptionPlaceAndState()
		{
			frmTestFormProperty form = FormDriver.Open<frmTestFormProperty>(main);
			FormDriver.Pump(300);
			// Str gives a leading space, so a width of 500 must read " 500".
			Assert.Equal(Microsoft.VisualBasic.Conversion.Str(form.Width), form.TextW.Text);
			Assert.Equal(Microsoft.VisualBasic.Conversion.Str(form.Height), form.TextH.Text);

			form.TextNewCaption.Text = "Caption 2";
			form.CmdSetCaption.PerformClick();
			Assert.Equal("Caption 2", form.Text);
			// Get Caption shows the caption five times, joined by CRLF, in a single box.
			Assert.Equal(string.Join("\r\n", Enumerable.Repeat("Caption 2", 5)), FormDriver.Answering(form.CmdGetCaption.PerformClick).Single());

			form.TextW.Text = "500";
			form.TextH.Text = "420";
			form.CmdSetLTWH.PerformClick();
			FormDriver.Pump(300);
			Assert.Equal(new Size(500, 420), form.Size);
			form.CmdGetLTWH.PerformClick();
			Assert.Equal(new[] { " 500", " 420", Microsoft.VisualBasic.Conversion.Str(form.Left) }, new[] { form.TextW.Text, form.TextH.Text, form.TextL.Text });

			form.CmdSetWindowState.PerformClick();
			Assert.Equal(FormWindowState.Normal, form.WindowState);

			Point start = form.CmdMoveMe.Location;
			// The button's Top must be back at its start after the seventh press, and its Left
			// after the eighth.
			for (int click = 1; click <= 8; click++)
			{
				form.CmdMoveMe.PerformClick();
				if (click == 7)
					Assert.Equal(start.Y, form.CmdMoveMe.Top);
			}
			Assert.Equal(start.X, form.CmdMoveMe.Left);

			Assert.Equal("All Ok", FormDriver.Answering(form.dpCommand.PerformClick).Single());
		}

		[Fact]
		public void ListAndComboAddInsertRemoveSetGetSelectClearAndInfo()
		{
			frmTestListBox form = FormDriver.Open<frmTestListBox>(main);
			// Each tuple holds a control, its Items as IList and its eight buttons in the order
			// add, insert, remove, set, get, select, info, clear. One loop then runs the same
			// steps on both controls.
			var lists = new[]
			{
				Tuple.Create((ListControl)form.LB, (System.Collections.IList)form.LB.Items, new[] { form.CmdAddToLB, form.CmdInsertToLB, form.CmdRemoveFromLB, form.CmdSetStringLB, form.CmdGetStringFromLB, form.CmdSetListIndexLB, form.CmdGetInfoLB, form.CmdClearLB }),
				Tuple.Create((ListControl)form.CB, (System.Collections.IList)form.CB.Items, new[] { form.CmdAddToCB, form.CmdInsertToCB, form.CmdRemoveFromCB, form.CmdSetStringCB, form.CmdGetStringFromCB, form.CmdSetListIndexCB, form.CmdGetInfoCB, form.CmdClearCB })
			};
			// UpDownIndex starts at 2; insert, remove, set, select and get act at that index, so
			// index 2 is what is checked.
			Assert.Equal(2, form.UpDownIndex.Value);
			foreach (var list in lists)
			{
				Button[] buttons = list.Item3;
				int count = list.Item2.Count;
				form.TextAdd.Text = "Added";
				buttons[0].PerformClick();
				// Add appends, so the new item sits at the old count.
				Assert.Equal("Added", list.Item2[count]);
				form.TextAdd.Text = "Inserted";
				buttons[1].PerformClick();
				Assert.Equal("Inserted", list.Item2[2]);
				buttons[2].PerformClick();
				Assert.NotEqual("Inserted", list.Item2[2]);
				form.TextAdd.Text = "Set";
				buttons[3].PerformClick();
				Assert.Equal(new[] { "Set" }, FormDriver.Answering(buttons[4].PerformClick));
				buttons[5].PerformClick();
				Assert.Equal(2, list.Item1.SelectedIndex);
				// Add and insert made the count count + 2 and remove took one away, so ListCount
				// is count + 1.
				Assert.Equal("ListCount: " + Microsoft.VisualBasic.Conversion.Str(count + 1) + "\r\nListIndex: 2", FormDriver.Answering(buttons[6].PerformClick).Single());
				buttons[7].PerformClick();
				Assert.Equal(0, list.Item2.Count);
				// After Clear, remove, set and select at index 2 must change nothing, and get must
				// show no box.
				buttons[2].PerformClick();
				buttons[3].PerformClick();
				buttons[5].PerformClick();
				Assert.Empty(FormDriver.Answering(buttons[4].PerformClick));
				Assert.Equal(0, list.Item2.Count);
			}
		}

		[Fact]
		public void SelectCaseTestsGiveTheirCases()
		{
			frmTestSelect form = FormDriver.Open<frmTestSelect>(main);
			// One label text shared by several of the fourth test's samples.
			string list = "Is = 100, 200 To 205, 227, 300 To 305, Is > 400";
			var expected = new[]
			{
				new[] { "0", "7 or 77", "33", "Else", "7 or 77" },
				new[] { "0", "Else", "qq", "Else" },
				new[] { "0", "Else", "7 or 77", "21, 23, 33 To 53", "21, 23, 33 To 53", "21, 23, 33 To 53", "7 or 77" },
				new[] { "Is < 0", "Is = 0", list, "Is > 3000", list, list, list, "Else", list }
			};
			// expected[test][sample] is the case that each ComboSelect entry must select, so each
			// inner array needs one entry per item that test puts in ComboSelect.
			for (int test = 0; test < 4; test++)
			{
				form.ComboTestNumber.SelectedIndex = test;
				for (int sample = 0; sample < form.ComboSelect.Items.Count; sample++)
				{
					form.ComboSelect.SelectedIndex = sample;
					Assert.Equal("Selected \"" + expected[test][sample] + "\"", form.LabelMess.Text);
				}
			}
			// Setting Text, not the index, checks typed input. A non-number fails first, then
			// values outside the 16-bit range for the third test and outside the 32-bit range for
			// the first.
			form.ComboSelect.Text = "abc";
			Assert.Equal("Please, input only numbers", form.LabelMess.Text);
			form.ComboTestNumber.SelectedIndex = 2;
			form.ComboSelect.Text = "40000";
			Assert.Equal("Please, input a number from -32768 to 32767", form.LabelMess.Text);
			form.ComboTestNumber.SelectedIndex = 0;
			form.ComboSelect.Text = "3000000000";
			Assert.Equal("Please, input a number from -2147483648 to 2147483647", form.LabelMess.Text);
		}

		[Fact]
		public void StringActionsWorkOnTheSourceText()
		{
			frmTestString form = FormDriver.Open<frmTestString>(main);
			// 30 characters with two spaces at each end, which the trim, Left, Right, Asc and
			// String results depend on.
			string source = "  Text Any Text 1234567890 !  ";
			// The numeric parameter starts at 6: Left and Right give 6 characters, Hex, Oct,
			// String and Space show 6, and Mid's "ny Tex" is the 6 characters from position 9.
			// String and Asc use the first character, a space, so they give six spaces and 32.
			var expected = new System.Collections.Generic.Dictionary<string, string>
			{
				{ "Copy", source }, { "UCase", source.ToUpper() }, { "LCase", source.ToLower() }, { "StrReverse", "  ! 0987654321 txeT ynA txeT  " },
				{ "Trim", source.Trim() }, { "LTrim", source.TrimStart() }, { "RTrim", source.TrimEnd() }, { "Mid", "ny Tex" }, { "Left", "  Text" },
				{ "Right", "90 !  " }, { "InStr", "pos = 14" }, { "InStrRev", "pos = 5" }, { "Len", "Len(\"" + source + "\")= 30" }, { "Asc", "Asc(\"" + source + "\") =  32" },
				{ "Hex", "Hex(6) = 6" }, { "Oct", "Oct(6) = 6" }, { "String", "String(6, \"" + source + "\") = \"      \"" }, { "Space", "Space(6) = \"      \"" }
			};
			// The combo must list the actions in the order the dictionary enumerates them.
			Assert.Equal(expected.Keys, form.ComboBoxActionText.Items.Cast<string>());
			foreach (string action in expected.Keys)
			{
				form.ComboBoxActionText.SelectedItem = action;
				Assert.Equal(expected[action], form.TextResultText.Text);
				// Each action writes the same result to the text box and the label.
				Assert.Equal(expected[action], form.LabelResultText.Text);
			}
			// Changing the parameter recomputes the selected action, so Space(255) shows 255
			// spaces without choosing it again.
			form.TextParam2.Text = "255";
			Assert.Equal("Space(255) = \"" + new string(' ', 255) + "\"", form.TextResultText.Text);
			form.ComboBoxActionText.SelectedItem = "Hex";
			Assert.Equal("Hex(255) = FF", form.TextResultText.Text);
			form.TextParam2.Text = "-1";
			Assert.Equal("Inavlid \"Length\"", form.TextResultText.Text);
			form.ComboBoxActionText.SelectedItem = "Oct";
			// 40000 is 32768 + 4096 + 6·512 + 64, so Oct gives 116100; 3000000000 is past Int32
			// and gives the invalid-length message like -1.
			form.TextParam2.Text = "40000";
			Assert.Equal("Oct(40000) = 116100", form.TextResultText.Text);
			form.TextParam2.Text = "3000000000";
			Assert.Equal("Inavlid \"Length\"", form.TextResultText.Text);
			form.ComboBoxActionText.SelectedItem = "Asc";
			// An empty source leaves Asc no first character, so the source is reported as invalid.
			form.TextSource.Text = "";
			Assert.Equal("Invalid \"Source text\"", form.TextResultText.Text);
		}

		[Fact]
		public void StatusBarTextPanelsVisibleAndEnabled()
		{
			frmTestStatusBar form = FormDriver.Open<frmTestStatusBar>(main);
			Assert.Equal("SimpleText ...", form.txtSimpleText.Text);
			form.txtSimpleText.Text = "Simple";
			Assert.Equal("Simple", form.StatusBar1.Text);

			// UpDownPanelIndex counts from 1, so 3 selects Panels[2]. Editing that panel's text
			// leaves the simple text unchanged.
			FormDriver.Click(form.OptionNormal);
			Assert.True(form.StatusBar1.ShowPanels);
			form.UpDownPanelIndex.Value = 3;
			Assert.Equal(form.StatusBar1.Panels[2].Text, form.txtPanelText.Text);
			form.txtPanelText.Text = "Third";
			Assert.Equal("Third", form.StatusBar1.Panels[2].Text);
			Assert.Equal("Simple", form.StatusBar1.Text);

			// Each check uses the box's state after the click, so it holds whatever the box
			// started at.
			FormDriver.Click(form.cbVisible);
			Assert.Equal(form.cbVisible.Checked, form.StatusBar1.Visible);
			FormDriver.Click(form.cbEnabled);
			Assert.Equal(form.cbEnabled.Checked, form.StatusBar1.Enabled);
		}

		[Fact]
		public void OnErrorShowsTheResultOrTheError()
		{
			frmTestOnError form = FormDriver.Open<frmTestOnError>(main);
			// The start result 6 and the result 4 at denominator 3 fit a numerator of 12 over a
			// starting denominator of 2. A zero denominator ends in the Int32 overflow box, and
			// the label then shows the handler's name.
			Assert.Equal("  =  6", form.LabelResult.Text);
			form.UpDownDenom.Value = 3;
			Assert.Equal("  =  4", form.LabelResult.Text);
			string overflow = "Exception \"OnErrorLabel1\"\r\nErr.Number =  6\r\nErr.Description = \"Value was either too large or too small for an Int32.\"";
			Assert.Equal(overflow, FormDriver.Answering(() => form.UpDownDenom.Value = 0).Single());
			Assert.Equal("  =  Exception \"OnErrorLabel1\"", form.LabelResult.Text);

			form.UpDownDenom.Value = 2;
			// The first case raises an error whose number and text appear in one box; the second
			// case goes back to the overflow handling.
			string raised = FormDriver.Answering(() => form.ComboTest.SelectedIndex = 0).Single();
			Assert.Equal("Exception \"OnErrorRaise\"\r\nErr.Number = -2147220990\r\nErr.Description = \"my Exception  2\"", raised);
			form.ComboTest.SelectedIndex = 1;
			Assert.Equal(overflow, FormDriver.Answering(() => form.UpDownDenom.Value = 0).Single());
		}

		[Fact]
		public void DateReadoutUpdatesWhileOpen()
		{
			frmTestDate form = FormDriver.Open<frmTestDate>(main);
			FormDriver.Pump(400);
			string first = form.Text1.Text;
			Assert.Contains("Weekday: " + DateTime.Now.DayOfWeek, first);
			Assert.Contains("Date:      " + DateTime.Today.Day + "/" + DateTime.Today.Month + "/" + DateTime.Today.Year, first);
			// 1.3 s later the readout must differ, and after Close TimerNow must be disabled.
			FormDriver.Pump(1300);
			Assert.NotEqual(first, form.Text1.Text);
			form.Close();
			Assert.False(form.TimerNow.Enabled);
		}

		/// <summary>
		/// Clicks button, and in the file dialog that it opens types the file name and accepts it.
		/// </summary>
		private static void ChooseFile(Button button, string fileName)
		{
			int ticksShown = 0;
			using (Timer timer = new Timer { Interval = 100 })
			{
				timer.Tick += (sender, e) =>
				{
					Form dialog = Application.OpenForms.Cast<Form>().FirstOrDefault(f => f.GetType().Name == "DialogForm" && f.Visible);
					if (dialog == null)
						return;
					// Mono's file view makes its thumbnails on a thread that deadlocks with a close
					// while it runs, so the dialog gets ten ticks, a second, to finish them.
					if (++ticksShown < 10)
						return;
					timer.Stop();
					// The file-name box is the combo box whose top is nearest the "File name:"
					// label, so the dialog's internal control names do not matter.
					Control label = dialog.Controls.Cast<Control>().Single(c => c.Text == "File name:");
					dialog.Controls.OfType<ComboBox>().OrderBy(c => Math.Abs(c.Top - label.Top)).First().Text = fileName;
					((Button)dialog.AcceptButton).PerformClick();
				};
				// The dialog runs modally inside PerformClick, so the timer starts first; its
				// ticks reach the dialog before the click returns.
				timer.Start();
				button.PerformClick();
			}
		}

		[Fact]
		public void OpenAndSaveDialogsFillTheirBoxes()
		{
			frmTestCommonDialog form = FormDriver.Open<frmTestCommonDialog>(main);
			string picture = System.IO.Path.Combine(Application.StartupPath, "picture.tif");
			// An empty file gives the open dialog an existing path. Choosing a .tif must select
			// filter index 1, the second filter.
			System.IO.File.WriteAllText(picture, "");
			ChooseFile(form.cmdOpenFile, picture);
			Assert.Equal(picture, form.TextOpenFile.Text);
			Assert.Equal(1, form.cmbFilterIndex.SelectedIndex);
			string saved = System.IO.Path.Combine(Application.StartupPath, "saved");
			ChooseFile(form.cmdSaveFile, saved);
			// StartsWith allows for the save dialog adding an extension to "saved".
			Assert.StartsWith(saved, form.TextSaveFile.Text);
		}
	}
}
