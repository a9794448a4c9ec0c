/*
 * Presses every main-window button twice, in tab order. Each time, the one other open form must
 * have the button's text as its type name and be visible, no message box may appear, and the form
 * must open again after Close. The window must hold 16 buttons.
 */
using System.Linq;
using System.Windows.Forms;
using Xunit;

namespace AlroVik.Tests
{
	public class FrmMainTests
	{
		[Fact]
		public void EachButtonOpensItsFormAgainAfterItIsClosed()
		{
			using (frmMain main = new frmMain())
			{
				main.Show();
				foreach (Button button in main.Controls.OfType<Button>().OrderBy(b => b.TabIndex))
				{
					for (int time = 0; time < 2; time++)
					{
						Form shown = null;
						Assert.Empty(FormDriver.Answering(() =>
						{
							button.PerformClick();
							FormDriver.Pump(200);
							shown = Application.OpenForms.Cast<Form>().Single(f => f != main);
							Assert.Equal(button.Text, shown.GetType().Name);
							Assert.True(shown.Visible);
							shown.Close();
						}));
					}
				}
				Assert.Equal(16, main.Controls.OfType<Button>().Count());
			}
		}
	}
}
