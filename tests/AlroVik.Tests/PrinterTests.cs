/*
 * Printing tests for frmTestPrinter. Each test sets the page check boxes, presses Print, then
 * reads back the new PDF from the output folder with the pdfinfo and pdftotext command-line tools.
 * The constructor opens the form for every test, and Dispose closes it and the main window.
 */
using System;
using System.Diagnostics;
using System.IO;
using System.Linq;
using System.Windows.Forms;
using Xunit;

namespace AlroVik.Tests
{
	/// <summary>
	/// Printing through the default printer, the cups-pdf queue, which writes each document as a
	/// PDF file to ~/PDF.
	/// </summary>
	public class PrinterTests : IDisposable
	{
		private readonly frmMain main = new frmMain();
		private readonly frmTestPrinter form;

		public PrinterTests()
		{
			main.Show();
			form = FormDriver.Open<frmTestPrinter>(main);
		}

		public void Dispose()
		{
			form.Close();
			main.Dispose();
		}

		/// <summary>
		/// Returns a program's whole standard output. ReadToEnd runs before WaitForExit, so a full
		/// output pipe cannot stall the child while the test waits.
		/// </summary>
		private static string Run(string program, string arguments)
		{
			using (Process process = Process.Start(new ProcessStartInfo(program, arguments) { UseShellExecute = false, RedirectStandardOutput = true }))
			{
				string output = process.StandardOutput.ReadToEnd();
				process.WaitForExit();
				return output;
			}
		}

		/// <summary>
		/// Clicks Print and waits for the PDF that it makes; returns its page count and its text, with
		/// each run of white space as one space.
		/// </summary>
		private Tuple<int, string> Printed()
		{
			string folder = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.UserProfile), "PDF");
			Directory.CreateDirectory(folder);
			// Files already present are excluded, so a PDF from an earlier test is never taken for
			// this one.
			string[] before = Directory.GetFiles(folder, "*.pdf");
			form.cmdPrint.PerformClick();
			// 600 tries, 100 ms apart, give the queue about a minute.
			for (int wait = 0; wait < 600; wait++)
			{
				string pdf = Directory.GetFiles(folder, "*.pdf").Except(before).FirstOrDefault();
				// A new file can exist before it is fully written, so it is read only once pdfinfo
				// reports a Pages line.
				if (pdf != null && Run("pdfinfo", "\"" + pdf + "\"").Contains("Pages:"))
				{
					// Substring(6) drops the six-character "Pages:" prefix.
					string pages = Run("pdfinfo", "\"" + pdf + "\"").Split('\n').First(l => l.StartsWith("Pages:")).Substring(6).Trim();
					return Tuple.Create(int.Parse(pages), System.Text.RegularExpressions.Regex.Replace(Run("pdftotext", "-layout \"" + pdf + "\" -"), @"\s+", " "));
				}
				System.Threading.Thread.Sleep(100);
			}
			throw new TimeoutException("No PDF was printed.");
		}

		[Fact]
		public void PagesAAndBPrintAsOneDocument()
		{
			FormDriver.Click(form.CheckBoxPageB);
			Assert.Equal("Print (pages 1, 2)", form.cmdPrint.Text);
			Tuple<int, string> printed = Printed();
			Assert.Equal(2, printed.Item1);
			string text = printed.Item2;
			foreach (string line in new[] { "Test string B (FontName=\"Arial\"; FontSize= 12; FontBold= False; FontItalic= True)", "Test string G (FontName=\"Courier New\"; FontSize= 8; FontBold= False; FontItalic= False)", "Page 'A'; Printer.Page= 1", "DrawStyle = 5", "DrawWidth = 7", "Page 'B'; Printer.Page= 2" })
				Assert.Contains(line, text);
		}

		[Fact]
		public void PageBAlonePrintsOnOnePageAndNeitherDisablesPrint()
		{
			// Page A starts ticked and page B does not, so this click leaves neither ticked and
			// Print is disabled. Ticking B then prints B alone, numbered as page 1.
			FormDriver.Click(form.CheckBoxPageA);
			Assert.False(form.cmdPrint.Enabled);
			FormDriver.Click(form.CheckBoxPageB);
			Assert.Equal("Print (page N 2 only)", form.cmdPrint.Text);
			Tuple<int, string> printed = Printed();
			Assert.Equal(1, printed.Item1);
			Assert.Contains("Page 'B'; Printer.Page= 1", printed.Item2);
		}
	}
}
