/*
 * Drives a form that tries out item operations on one list box and one simple combo box side by
 * side. Each pair of buttons does the same action on either list: append or insert the text box's
 * contents; read, overwrite, select or remove the item at the index chosen in the spinner; clear
 * all items; or show the count and the selected index. Every indexed handler reads the spinner
 * into the shared ind field and checks it against that list's current item count before touching
 * the list. A static default instance lets other code reach one form without holding a reference
 * to it.
 */
using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;
using Microsoft.VisualBasic;

namespace AlroVik
{
	public class frmTestListBox : System.Windows.Forms.Form
	{
		

		#region  Default Instance 

		/// <summary>
		/// Returns the default form, creating one on first access when none is set. After that form
		/// is disposed, the next access builds a fresh one.
		/// </summary>
		public static frmTestListBox InstancePtr
		{
			get
			{
				if (_InstancePtr == null)
					_InstancePtr = new frmTestListBox();
				return _InstancePtr;
			}
		}

		#endregion
		#region  Upgrade Support 

		/// <summary>
		/// Holds the default form. The constructor and InstancePtr set it, and Dispose clears it.
		/// </summary>
		protected static frmTestListBox _InstancePtr;

		#endregion
		public System.Windows.Forms.Button CmdSetStringCB;
		public System.Windows.Forms.Button CmdSetStringLB;
		public System.Windows.Forms.Button CmdSetListIndexCB;
		public System.Windows.Forms.Button CmdSetListIndexLB;
		public System.Windows.Forms.Button CmdGetInfoLB;
		public System.Windows.Forms.Button CmdGetInfoCB;
		public System.Windows.Forms.Button CmdGetStringFromLB;
		public System.Windows.Forms.Button CmdGetStringFromCB;
		public System.Windows.Forms.Button CmdRemoveFromLB;
		public System.Windows.Forms.Button CmdRemoveFromCB;
		public System.Windows.Forms.NumericUpDown UpDownIndex;
		public System.Windows.Forms.Button CmdInsertToLB;
		public System.Windows.Forms.Button CmdInsertToCB;
		public System.Windows.Forms.Button CmdClearCB;
		public System.Windows.Forms.Button CmdClearLB;
		public System.Windows.Forms.TextBox TextAdd;
		public System.Windows.Forms.Button CmdAddToCB;
		public System.Windows.Forms.Button CmdAddToLB;
		public System.Windows.Forms.ComboBox CB;
		public System.Windows.Forms.ListBox LB;
		public System.Windows.Forms.Label Label3;
		public System.Windows.Forms.Label Label2;
		private System.ComponentModel.Container components = null;
		/// <summary>
		/// Index read from the spinner. Each handler overwrites it before use, so its value means
		/// nothing between clicks.
		/// </summary>
		int ind;
		public frmTestListBox()
		{
			//Required for Windows Form Designer support
			InitializeComponent();
			// A form becomes the default only when it is built while no other form is open, so
			// later instances do not replace it.
			if (_InstancePtr == null && Application.OpenForms.Count == 0)
				_InstancePtr = this;
		}
		
		//Form overrides dispose to clean up the component list.
		protected override void Dispose(bool disposing)
		{
			// Clearing the default here keeps InstancePtr from handing out a disposed form.
			if (_InstancePtr == this)
				_InstancePtr = null;
			if (disposing)
			{
				if (!(components == null))
				{
					components.Dispose();
				}
			}
			base.Dispose(disposing);
		}
		
		// NOTE: The following procedure is required by the Windows Form Designer
		// It can be modified using the Windows Form Designer.  
		// Do not modify it using the code editor.
		private void InitializeComponent()
		{
			System.Resources.ResourceManager resources = new System.Resources.ResourceManager(typeof(frmTestListBox));
			this.CmdSetStringCB = new System.Windows.Forms.Button();
			this.CmdSetStringLB = new System.Windows.Forms.Button();
			this.CmdSetListIndexCB = new System.Windows.Forms.Button();
			this.CmdSetListIndexLB = new System.Windows.Forms.Button();
			this.CmdGetInfoLB = new System.Windows.Forms.Button();
			this.CmdGetInfoCB = new System.Windows.Forms.Button();
			this.CmdGetStringFromLB = new System.Windows.Forms.Button();
			this.CmdGetStringFromCB = new System.Windows.Forms.Button();
			this.CmdRemoveFromLB = new System.Windows.Forms.Button();
			this.CmdRemoveFromCB = new System.Windows.Forms.Button();
			this.UpDownIndex = new System.Windows.Forms.NumericUpDown();
			this.CmdInsertToLB = new System.Windows.Forms.Button();
			this.CmdInsertToCB = new System.Windows.Forms.Button();
			this.CmdClearCB = new System.Windows.Forms.Button();
			this.CmdClearLB = new System.Windows.Forms.Button();
			this.TextAdd = new System.Windows.Forms.TextBox();
			this.CmdAddToCB = new System.Windows.Forms.Button();
			this.CmdAddToLB = new System.Windows.Forms.Button();
			this.CB = new System.Windows.Forms.ComboBox();
			this.LB = new System.Windows.Forms.ListBox();
			this.Label3 = new System.Windows.Forms.Label();
			this.Label2 = new System.Windows.Forms.Label();
			this.SuspendLayout();
			// 
			// CmdSetStringCB
			// 
			this.CmdSetStringCB.Name = "CmdSetStringCB";
			this.CmdSetStringCB.TabIndex = 22;
			this.CmdSetStringCB.Location = new System.Drawing.Point(356, 324);
			this.CmdSetStringCB.Size = new System.Drawing.Size(98, 25);
			this.CmdSetStringCB.Text = "Set String";
			this.CmdSetStringCB.BackColor = System.Drawing.SystemColors.Control;
			this.CmdSetStringCB.ForeColor = System.Drawing.SystemColors.ControlText;
			this.CmdSetStringCB.Click += new System.EventHandler(this.CmdSetStringCB_Click);
			// 
			// CmdSetStringLB
			// 
			this.CmdSetStringLB.Name = "CmdSetStringLB";
			this.CmdSetStringLB.TabIndex = 21;
			this.CmdSetStringLB.Location = new System.Drawing.Point(32, 324);
			this.CmdSetStringLB.Size = new System.Drawing.Size(98, 25);
			this.CmdSetStringLB.Text = "Set String";
			this.CmdSetStringLB.BackColor = System.Drawing.SystemColors.Control;
			this.CmdSetStringLB.ForeColor = System.Drawing.SystemColors.ControlText;
			this.CmdSetStringLB.Click += new System.EventHandler(this.CmdSetStringLB_Click);
			// 
			// CmdSetListIndexCB
			// 
			this.CmdSetListIndexCB.Name = "CmdSetListIndexCB";
			this.CmdSetListIndexCB.TabIndex = 19;
			this.CmdSetListIndexCB.Location = new System.Drawing.Point(356, 388);
			this.CmdSetListIndexCB.Size = new System.Drawing.Size(98, 25);
			this.CmdSetListIndexCB.Text = "Set ListIndex";
			this.CmdSetListIndexCB.BackColor = System.Drawing.SystemColors.Control;
			this.CmdSetListIndexCB.ForeColor = System.Drawing.SystemColors.ControlText;
			this.CmdSetListIndexCB.Click += new System.EventHandler(this.CmdSetListIndexCB_Click);
			// 
			// CmdSetListIndexLB
			// 
			this.CmdSetListIndexLB.Name = "CmdSetListIndexLB";
			this.CmdSetListIndexLB.TabIndex = 18;
			this.CmdSetListIndexLB.Location = new System.Drawing.Point(32, 388);
			this.CmdSetListIndexLB.Size = new System.Drawing.Size(98, 25);
			this.CmdSetListIndexLB.Text = "Set ListIndex";
			this.CmdSetListIndexLB.BackColor = System.Drawing.SystemColors.Control;
			this.CmdSetListIndexLB.ForeColor = System.Drawing.SystemColors.ControlText;
			this.CmdSetListIndexLB.Click += new System.EventHandler(this.CmdSetListIndexLB_Click);
			// 
			// CmdGetInfoLB
			// 
			this.CmdGetInfoLB.Name = "CmdGetInfoLB";
			this.CmdGetInfoLB.TabIndex = 17;
			this.CmdGetInfoLB.Location = new System.Drawing.Point(32, 221);
			this.CmdGetInfoLB.Size = new System.Drawing.Size(98, 25);
			this.CmdGetInfoLB.Text = "Get Info";
			this.CmdGetInfoLB.BackColor = System.Drawing.SystemColors.Control;
			this.CmdGetInfoLB.ForeColor = System.Drawing.SystemColors.ControlText;
			this.CmdGetInfoLB.Click += new System.EventHandler(this.CmdGetInfoLB_Click);
			// 
			// CmdGetInfoCB
			// 
			this.CmdGetInfoCB.Name = "CmdGetInfoCB";
			this.CmdGetInfoCB.TabIndex = 16;
			this.CmdGetInfoCB.Location = new System.Drawing.Point(356, 221);
			this.CmdGetInfoCB.Size = new System.Drawing.Size(98, 25);
			this.CmdGetInfoCB.Text = "Get Info";
			this.CmdGetInfoCB.BackColor = System.Drawing.SystemColors.Control;
			this.CmdGetInfoCB.ForeColor = System.Drawing.SystemColors.ControlText;
			this.CmdGetInfoCB.Click += new System.EventHandler(this.CmdGetInfoCB_Click);
			// 
			// CmdGetStringFromLB
			// 
			this.CmdGetStringFromLB.Name = "CmdGetStringFromLB";
			this.CmdGetStringFromLB.TabIndex = 15;
			this.CmdGetStringFromLB.Location = new System.Drawing.Point(32, 356);
			this.CmdGetStringFromLB.Size = new System.Drawing.Size(98, 25);
			this.CmdGetStringFromLB.Text = "Get String";
			this.CmdGetStringFromLB.BackColor = System.Drawing.SystemColors.Control;
			this.CmdGetStringFromLB.ForeColor = System.Drawing.SystemColors.ControlText;
			this.CmdGetStringFromLB.Click += new System.EventHandler(this.CmdGetStringFromLB_Click);
			// 
			// CmdGetStringFromCB
			// 
			this.CmdGetStringFromCB.Name = "CmdGetStringFromCB";
			this.CmdGetStringFromCB.TabIndex = 14;
			this.CmdGetStringFromCB.Location = new System.Drawing.Point(356, 356);
			this.CmdGetStringFromCB.Size = new System.Drawing.Size(98, 25);
			this.CmdGetStringFromCB.Text = "Get String";
			this.CmdGetStringFromCB.BackColor = System.Drawing.SystemColors.Control;
			this.CmdGetStringFromCB.ForeColor = System.Drawing.SystemColors.ControlText;
			this.CmdGetStringFromCB.Click += new System.EventHandler(this.CmdGetStringFromCB_Click);
			// 
			// CmdRemoveFromLB
			// 
			this.CmdRemoveFromLB.Name = "CmdRemoveFromLB";
			this.CmdRemoveFromLB.TabIndex = 13;
			this.CmdRemoveFromLB.Location = new System.Drawing.Point(32, 421);
			this.CmdRemoveFromLB.Size = new System.Drawing.Size(98, 25);
			this.CmdRemoveFromLB.Text = "Remove";
			this.CmdRemoveFromLB.BackColor = System.Drawing.SystemColors.Control;
			this.CmdRemoveFromLB.ForeColor = System.Drawing.SystemColors.ControlText;
			this.CmdRemoveFromLB.Click += new System.EventHandler(this.CmdRemoveFromLB_Click);
			// 
			// CmdRemoveFromCB
			// 
			this.CmdRemoveFromCB.Name = "CmdRemoveFromCB";
			this.CmdRemoveFromCB.TabIndex = 12;
			this.CmdRemoveFromCB.Location = new System.Drawing.Point(356, 421);
			this.CmdRemoveFromCB.Size = new System.Drawing.Size(98, 25);
			this.CmdRemoveFromCB.Text = "Remove";
			this.CmdRemoveFromCB.BackColor = System.Drawing.SystemColors.Control;
			this.CmdRemoveFromCB.ForeColor = System.Drawing.SystemColors.ControlText;
			this.CmdRemoveFromCB.Click += new System.EventHandler(this.CmdRemoveFromCB_Click);
			// 
			// UpDownIndex
			// 
			this.UpDownIndex.Name = "UpDownIndex";
			this.UpDownIndex.Enabled = true;
			this.UpDownIndex.TabIndex = 10;
			this.UpDownIndex.Text = "";
			this.UpDownIndex.Maximum = new decimal(new int[] {4, 0, 0, 0});
			this.UpDownIndex.Minimum = new decimal(new int[] {0, 0, 0, 0});
			this.UpDownIndex.Value = new decimal(new int[] {1, 0, 0, 0});
			this.UpDownIndex.Location = new System.Drawing.Point(235, 332);
			this.UpDownIndex.Size = new System.Drawing.Size(57, 19);
			this.UpDownIndex.TextAlign = System.Windows.Forms.HorizontalAlignment.Right;
			this.UpDownIndex.ReadOnly = true;
			// 
			// CmdInsertToLB
			// 
			this.CmdInsertToLB.Name = "CmdInsertToLB";
			this.CmdInsertToLB.TabIndex = 8;
			this.CmdInsertToLB.Location = new System.Drawing.Point(32, 291);
			this.CmdInsertToLB.Size = new System.Drawing.Size(98, 25);
			this.CmdInsertToLB.Text = "Insert";
			this.CmdInsertToLB.BackColor = System.Drawing.SystemColors.Control;
			this.CmdInsertToLB.ForeColor = System.Drawing.SystemColors.ControlText;
			this.CmdInsertToLB.Click += new System.EventHandler(this.CmdInsertToLB_Click);
			// 
			// CmdInsertToCB
			// 
			this.CmdInsertToCB.Name = "CmdInsertToCB";
			this.CmdInsertToCB.TabIndex = 7;
			this.CmdInsertToCB.Location = new System.Drawing.Point(356, 291);
			this.CmdInsertToCB.Size = new System.Drawing.Size(98, 25);
			this.CmdInsertToCB.Text = "Insert";
			this.CmdInsertToCB.BackColor = System.Drawing.SystemColors.Control;
			this.CmdInsertToCB.ForeColor = System.Drawing.SystemColors.ControlText;
			this.CmdInsertToCB.Click += new System.EventHandler(this.CmdInsertToCB_Click);
			// 
			// CmdClearCB
			// 
			this.CmdClearCB.Name = "CmdClearCB";
			this.CmdClearCB.TabIndex = 6;
			this.CmdClearCB.Location = new System.Drawing.Point(356, 461);
			this.CmdClearCB.Size = new System.Drawing.Size(98, 25);
			this.CmdClearCB.Text = "Clear";
			this.CmdClearCB.BackColor = System.Drawing.SystemColors.Control;
			this.CmdClearCB.ForeColor = System.Drawing.SystemColors.ControlText;
			this.CmdClearCB.Click += new System.EventHandler(this.CmdClearCB_Click);
			// 
			// CmdClearLB
			// 
			this.CmdClearLB.Name = "CmdClearLB";
			this.CmdClearLB.TabIndex = 5;
			this.CmdClearLB.Location = new System.Drawing.Point(32, 461);
			this.CmdClearLB.Size = new System.Drawing.Size(98, 25);
			this.CmdClearLB.Text = "Clear";
			this.CmdClearLB.BackColor = System.Drawing.SystemColors.Control;
			this.CmdClearLB.ForeColor = System.Drawing.SystemColors.ControlText;
			this.CmdClearLB.Click += new System.EventHandler(this.CmdClearLB_Click);
			// 
			// TextAdd
			// 
			this.TextAdd.Name = "TextAdd";
			this.TextAdd.TabIndex = 4;
			this.TextAdd.Location = new System.Drawing.Point(146, 267);
			this.TextAdd.Size = new System.Drawing.Size(195, 27);
			this.TextAdd.Text = "Add Text";
			this.TextAdd.BackColor = System.Drawing.SystemColors.Window;
			this.TextAdd.ForeColor = System.Drawing.SystemColors.WindowText;
			// 
			// CmdAddToCB
			// 
			this.CmdAddToCB.Name = "CmdAddToCB";
			this.CmdAddToCB.TabIndex = 3;
			this.CmdAddToCB.Location = new System.Drawing.Point(356, 259);
			this.CmdAddToCB.Size = new System.Drawing.Size(98, 25);
			this.CmdAddToCB.Text = "Add";
			this.CmdAddToCB.BackColor = System.Drawing.SystemColors.Control;
			this.CmdAddToCB.ForeColor = System.Drawing.SystemColors.ControlText;
			this.CmdAddToCB.Click += new System.EventHandler(this.CmdAddToCB_Click);
			// 
			// CmdAddToLB
			// 
			this.CmdAddToLB.Name = "CmdAddToLB";
			this.CmdAddToLB.TabIndex = 2;
			this.CmdAddToLB.Location = new System.Drawing.Point(32, 259);
			this.CmdAddToLB.Size = new System.Drawing.Size(98, 25);
			this.CmdAddToLB.Text = "Add";
			this.CmdAddToLB.BackColor = System.Drawing.SystemColors.Control;
			this.CmdAddToLB.ForeColor = System.Drawing.SystemColors.ControlText;
			this.CmdAddToLB.Click += new System.EventHandler(this.CmdAddToLB_Click);
			// 
			// CB
			// 
			this.CB.Name = "CB";
			this.CB.TabIndex = 1;
			this.CB.Location = new System.Drawing.Point(291, 65);
			this.CB.Size = new System.Drawing.Size(179, 144);
			this.CB.Text = "";
			this.CB.BackColor = System.Drawing.SystemColors.Window;
			this.CB.ForeColor = System.Drawing.SystemColors.WindowText;
			this.CB.DropDownStyle = System.Windows.Forms.ComboBoxStyle.Simple;
			this.CB.Items.AddRange(new object[] {"CB str 0", "CB str 1", "CB str 2", "CB str 3", "CB str 4"});
			// 
			// LB
			// 
			this.LB.Name = "LB";
			this.LB.TabIndex = 0;
			this.LB.Location = new System.Drawing.Point(8, 65);
			this.LB.Size = new System.Drawing.Size(179, 136);
			this.LB.BackColor = System.Drawing.SystemColors.Window;
			this.LB.ForeColor = System.Drawing.SystemColors.WindowText;
			this.LB.Items.AddRange(new object[] {"LB str 0", "LB str 1", "LB str 2", "LB str 3", "LB str 4", "LB str 5"});
			// 
			// Label3
			// 
			this.Label3.Name = "Label3";
			this.Label3.TabIndex = 20;
			this.Label3.Location = new System.Drawing.Point(8, 8);
			this.Label3.Size = new System.Drawing.Size(462, 41);
			this.Label3.Text = "The sample demonstrates a conversion of some methods and properties for ListBox and ComboBox controls by BrideLor software. ";
			this.Label3.BackColor = System.Drawing.SystemColors.Control;
			this.Label3.ForeColor = System.Drawing.SystemColors.ControlText;
			this.Label3.TextAlign = System.Drawing.ContentAlignment.TopCenter;
			// 
			// Label2
			// 
			this.Label2.Name = "Label2";
			this.Label2.TabIndex = 11;
			this.Label2.Location = new System.Drawing.Point(186, 332);
			this.Label2.Size = new System.Drawing.Size(41, 17);
			this.Label2.Text = "Index:";
			this.Label2.BackColor = System.Drawing.SystemColors.Control;
			this.Label2.ForeColor = System.Drawing.SystemColors.ControlText;
			// 
			// frmTestListBox
			// 
			this.ClientSize = new System.Drawing.Size(479, 501);
			this.Controls.Add(CmdSetStringCB);
			this.Controls.Add(CmdSetStringLB);
			this.Controls.Add(CmdSetListIndexCB);
			this.Controls.Add(CmdSetListIndexLB);
			this.Controls.Add(CmdGetInfoLB);
			this.Controls.Add(CmdGetInfoCB);
			this.Controls.Add(CmdGetStringFromLB);
			this.Controls.Add(CmdGetStringFromCB);
			this.Controls.Add(CmdRemoveFromLB);
			this.Controls.Add(CmdRemoveFromCB);
			this.Controls.Add(UpDownIndex);
			this.Controls.Add(CmdInsertToLB);
			this.Controls.Add(CmdInsertToCB);
			this.Controls.Add(CmdClearCB);
			this.Controls.Add(CmdClearLB);
			this.Controls.Add(TextAdd);
			this.Controls.Add(CmdAddToCB);
			this.Controls.Add(CmdAddToLB);
			this.Controls.Add(CB);
			this.Controls.Add(LB);
			this.Controls.Add(Label3);
			this.Controls.Add(Label2);
			this.Text = "Test ListBox, ComboBox";
			this.BackColor = System.Drawing.SystemColors.Control;
			this.ForeColor = System.Drawing.SystemColors.ControlText;
			this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle;
			this.StartPosition = System.Windows.Forms.FormStartPosition.WindowsDefaultLocation;
			this.MinimizeBox = false;
			this.MaximizeBox = false;
			this.Name = "frmTestListBox";
			this.Load += new System.EventHandler(this.frmTestListBox_Load);
			((System.ComponentModel.ISupportInitialize) this.UpDownIndex).EndInit();
			this.ResumeLayout(false);
		}

		private void frmTestListBox_Load(System.Object sender, System.EventArgs e)
		{
			// Replaces the designer's starting value of 1. The spinner stays within 0 to 4.
			UpDownIndex.Value = 2;
		}
		// ============================================================
		private void CmdGetInfoLB_Click(System.Object sender, System.EventArgs e)
		{
			LB.Refresh();
			string s = "";
			// Conversion.Str puts a leading space before a non-negative count, for example " 6"
			// for the list box's initial items.
			s = "ListCount: " + Conversion.Str(LB.Items.Count) + "\r\n";
			// SelectedIndex is -1 when nothing is selected.
			MessageBox.Show(s + "ListIndex: " + Convert.ToString(LB.SelectedIndex));
		}

		private void CmdGetInfoCB_Click(System.Object sender, System.EventArgs e)
		{
			CB.Refresh();
			string s = "";
			s = "ListCount: " + Conversion.Str(CB.Items.Count) + "\r\n";
			s = s + "ListIndex: " + Convert.ToString(CB.SelectedIndex);
			MessageBox.Show(s);
		}

		private void CmdAddToLB_Click(System.Object sender, System.EventArgs e)
		{
			// Appends at the end with no check, so duplicate and empty text are added as given.
			LB.Items.Add(TextAdd.Text);
		}

		private void CmdAddToCB_Click(System.Object sender, System.EventArgs e)
		{
			CB.Items.Add(TextAdd.Text);
		}

		private void CmdInsertToLB_Click(System.Object sender, System.EventArgs e)
		{
			
			ind = (int) UpDownIndex.Value;
			// Unlike the remove handler, this allows an index equal to the count, which appends.
			// For example, index 5 on the list box's initial six items puts the text last. After
			// Clear, only index 0 inserts.
			if (ind > LB.Items.Count)
				return;
			LB.Items.Insert(ind, TextAdd.Text);
		}

		private void CmdInsertToCB_Click(System.Object sender, System.EventArgs e)
		{
			
			ind = (int) UpDownIndex.Value;
			if (ind > CB.Items.Count)
				return;
			CB.Items.Insert(ind, TextAdd.Text);
		}

		private void CmdRemoveFromLB_Click(System.Object sender, System.EventArgs e)
		{
			
			ind = (int) UpDownIndex.Value;
			// An index at or past the item count names no item, so the click does nothing. The
			// same holds for the read, write and select handlers below.
			if (ind >= LB.Items.Count)
				return;
			LB.Items.RemoveAt(ind);
		}

		private void CmdRemoveFromCB_Click(System.Object sender, System.EventArgs e)
		{
			
			ind = (int) UpDownIndex.Value;
			if (ind >= CB.Items.Count)
				return;
			CB.Items.RemoveAt(ind);
		}

		private void CmdSetStringLB_Click(System.Object sender, System.EventArgs e)
		{
			ind = (int) UpDownIndex.Value;
			if (ind >= LB.Items.Count)
				return;
			// Replaces the item in place and leaves the count unchanged.
			LB.Items[ind] = TextAdd.Text;
		}

		private void CmdSetStringCB_Click(System.Object sender, System.EventArgs e)
		{
			ind = (int) UpDownIndex.Value;
			if (ind >= CB.Items.Count)
				return;
			CB.Items[ind] = TextAdd.Text;
		}

		private void CmdGetStringFromLB_Click(System.Object sender, System.EventArgs e)
		{
			
			ind = (int) UpDownIndex.Value;
			if (ind >= LB.Items.Count)
				return;
			MessageBox.Show(LB.Items[ind].ToString());
		}

		private void CmdGetStringFromCB_Click(System.Object sender, System.EventArgs e)
		{
			string s = "";
			ind = (int) UpDownIndex.Value;
			if (ind >= CB.Items.Count)
				return;
			s = CB.Items[ind].ToString();
			MessageBox.Show(s);
		}

		private void CmdSetListIndexLB_Click(System.Object sender, System.EventArgs e)
		{
			
			ind = (int) UpDownIndex.Value;
			if (ind >= LB.Items.Count)
				return;
			// The spinner limits the index to 0 to 4, so narrowing it to a 16-bit value keeps it
			// unchanged.
			LB.SelectedIndex = Convert.ToInt16(ind);
		}

		private void CmdSetListIndexCB_Click(System.Object sender, System.EventArgs e)
		{
			
			ind = (int) UpDownIndex.Value;
			if (ind >= CB.Items.Count)
				return;
			CB.SelectedIndex = Convert.ToInt16(ind);
		}

		private void CmdClearLB_Click(System.Object sender, System.EventArgs e)
		{
			LB.Items.Clear();
		}

		private void CmdClearCB_Click(System.Object sender, System.EventArgs e)
		{
			
			CB.Items.Clear();
		}

	}
}
