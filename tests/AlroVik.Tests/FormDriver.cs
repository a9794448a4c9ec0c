using System;
using System.Collections.Generic;
using System.Linq;
using System.Reflection;
using System.Threading;
using System.Windows.Forms;
using Xunit;

[assembly: CollectionBehavior(DisableTestParallelization = true)]

namespace AlroVik.Tests
{
	/// <summary>
	/// Drives the program's windows as a user would: shows them, lets their timers run and answers
	/// the message boxes they open.
	/// </summary>
	public static class FormDriver
	{
		/// <summary>
		/// Runs action, closing each message box as soon as it shows; returns the texts they showed.
		/// </summary>
		public static List<string> Answering(Action action)
		{
			List<string> texts = new List<string>();
			using (System.Windows.Forms.Timer timer = new System.Windows.Forms.Timer { Interval = 50 })
			{
				timer.Tick += (sender, e) =>
				{
					foreach (Form box in Application.OpenForms.Cast<Form>().Where(f => f.GetType().Name == "MessageBoxForm").ToList())
					{
						texts.Add((string)box.GetType().GetField("msgbox_text", BindingFlags.NonPublic | BindingFlags.Instance).GetValue(box));
						box.Close();
					}
				};
				timer.Start();
				action();
			}
			return texts;
		}

		/// <summary>
		/// Lets the message loop run for the given time, so that timers tick and windows paint.
		/// </summary>
		public static void Pump(int milliseconds)
		{
			DateTime until = DateTime.Now.AddMilliseconds(milliseconds);
			while (DateTime.Now < until)
			{
				Application.DoEvents();
				Thread.Sleep(10);
			}
		}

		/// <summary>
		/// Clicks a control, as the mouse does: a check box toggles, then its Click handlers run.
		/// </summary>
		public static void Click(Control control)
		{
			typeof(Control).GetMethod("OnClick", BindingFlags.NonPublic | BindingFlags.Instance).Invoke(control, new object[] { EventArgs.Empty });
		}

		/// <summary>
		/// Clicks the main window's button for a test form and returns the form it shows.
		/// </summary>
		public static T Open<T>(frmMain main) where T : Form
		{
			((Button)main.Controls["cmd" + typeof(T).Name]).PerformClick();
			Pump(100);
			return Application.OpenForms.OfType<T>().Single();
		}
	}
}
