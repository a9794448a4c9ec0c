/*
 * Lets the user drive StatusBar1 in two modes. In Simple mode, text typed in txtSimpleText goes
 * straight into StatusBar1.Text. In Normal mode the panels are shown, and txtPanelText reads and
 * writes the panel chosen by the 1-based UpDownPanelIndex. Load sizes both up-down controls to the
 * real panel count, and the field ii serves as scratch for that count and for the current index.
 */
using System;
using System.Windows.Forms;

namespace AlroVik
{
	public partial class frmTestStatusBar : Form
	{
		private int ii;

		public frmTestStatusBar()
		{
			InitializeComponent();
			if (_InstancePtr == null && System.Windows.Forms.Application.OpenForms.Count == 0)
			{
				_InstancePtr = this;
			}
		}

		private void frmTestStatusBar_Load(object eventSender, System.EventArgs eventArgs)
		{

			txtSimpleText.Text = StatusBar1.Text;
			// With the four designer panels, ii is 4: the count shows 4 and the index can range
			// from 1 to 4, replacing the designer maximum of 7.
			ii = StatusBar1.Panels.Count;
			UpDownPanelCount.Maximum = System.Convert.ToInt16(ii);
			UpDownPanelCount.Value = UpDownPanelCount.Maximum;
			UpDownPanelIndex.Maximum = System.Convert.ToInt16(ii);

		}

		private void OptionSimple_Click(object eventSender, System.EventArgs eventArgs)
		{

			StatusBar1.ShowPanels = false;
			txtSimpleText.Text = StatusBar1.Text;

		}

		private void OptionNormal_Click(object eventSender, System.EventArgs eventArgs)
		{

			StatusBar1.ShowPanels = true;
			// Reloads txtPanelText from the selected panel, since it may be stale after a stretch
			// in Simple mode.
			UpDownPanelIndex_Change();

		}

		private void txtSimpleText_TextChanged(object eventSender, System.EventArgs eventArgs)
		{

			// In Normal mode typing here leaves StatusBar1.Text unchanged.
			if (StatusBar1.ShowPanels == false)
			{
				StatusBar1.Text = txtSimpleText.Text;
			}

		}

		private void UpDownPanelIndex_ValueChanged(object eventSender, System.EventArgs eventArgs)
		{

			ii = (int)UpDownPanelIndex.Value;
			// The up-down value is 1-based and Panels is 0-based: a value of 2 reads Panels[1],
			// "text2" at start.
			txtPanelText.Text = StatusBar1.Panels[ii - 1].Text;

		}

		/// <summary>
		/// Reruns the ValueChanged logic without a real event.
		/// </summary>
		public void UpDownPanelIndex_Change()
		{
			UpDownPanelIndex_ValueChanged(UpDownPanelIndex, new System.EventArgs());
		}

		private void txtPanelText_TextChanged(object eventSender, System.EventArgs eventArgs)
		{

			// Setting txtPanelText from the index handler fires this too; in Simple mode the guard
			// stops that write-back.
			if (StatusBar1.ShowPanels == false) return;
			ii = (int)UpDownPanelIndex.Value;
			StatusBar1.Panels[ii - 1].Text = txtPanelText.Text;

		}

		private void cbVisible_Click(object eventSender, System.EventArgs eventArgs)
		{

			StatusBar1.Visible = cbVisible.Checked;

		}

		private void cbEnabled_Click(object eventSender, System.EventArgs eventArgs)
		{

			StatusBar1.Enabled = cbEnabled.Checked;

		}
	}
}
