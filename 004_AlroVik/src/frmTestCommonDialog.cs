/*
 * Test form that configures the open and save file dialogs and shows the chosen path in read-only
 * text boxes. Load fills the filter text box and picks a combo item. The open button then passes
 * that filter, and a 1-based index built from the combo, to the dialog. The save button uses fixed
 * settings. Each constructor claims the static default instance only when none is held and no form
 * is open yet, and Dispose releases it.
 */
namespace AlroVik
{
	using System;
	using System.Drawing;
	using System.IO;
	using Microsoft.VisualBasic.Compatibility.VB6;

	public class frmTestCommonDialog : System.Windows.Forms.Form
	{
	
		public System.Windows.Forms.OpenFileDialog CommonDialogOpen;
		public System.Windows.Forms.SaveFileDialog CommonDialogSave;
		public System.Windows.Forms.GroupBox Frame1;
		public System.Windows.Forms.TextBox TextOpenFile;
		public System.Windows.Forms.Button cmdOpenFile;
		public System.Windows.Forms.TextBox txtFilter;
		public System.Windows.Forms.ComboBox cmbFilterIndex;
		public System.Windows.Forms.Label Label4;
		public System.Windows.Forms.Label Label3;
		public System.Windows.Forms.GroupBox Frame2;
		public System.Windows.Forms.Button cmdSaveFile;
		public System.Windows.Forms.TextBox TextSaveFile;
		public System.Windows.Forms.GroupBox FrameTestCommonDialog;
		public System.Windows.Forms.ColorDialog CommonDialogDefault;
		public System.Windows.Forms.ColorDialog CommonDialog0;
		public System.Windows.Forms.Label Label2;
		public System.Windows.Forms.Label Label1;
		public System.Windows.Forms.Label LabelTestCommonDialog;
private System.ComponentModel.Container components;
		/// <summary>
		/// Default instance shared through InstancePtr; it is cleared in Dispose so the getter can
		/// build a fresh form afterwards.
		/// </summary>
		static protected frmTestCommonDialog _InstancePtr;
		public frmTestCommonDialog() : base()
		{
			//This call is required by the Windows Form Designer.
			InitializeComponent();
			//Add any constructor code after InitializeComponent call
			if (_InstancePtr == null && System.Windows.Forms.Application.OpenForms.Count == 0)
			{
				_InstancePtr = this;
			}
		}

		public static frmTestCommonDialog InstancePtr
		{
			get
			{
				if (_InstancePtr == null)
				{
					_InstancePtr = new frmTestCommonDialog();
				}
				return _InstancePtr;
			}
		}

		protected override void Dispose(bool disposing)
		{
			// Releasing the static reference here stops InstancePtr from handing out a form that
			// has already been disposed.
			if (_InstancePtr == this)
			{
				_InstancePtr = null;
			}
			if (disposing)
			{
				if (components != null)
				{
					components.Dispose();
				}
			}
			base.Dispose(disposing);
		}
		//NOTE: The following procedure is required by the Windows Form Designer
		//It can be modified using the Windows Form Designer.  
		//Do not modify it using the code editor.
		
		private void InitializeComponent()
		{
      System.Resources.ResourceManager resources = new System.Resources.ResourceManager(typeof(frmTestCommonDialog));
      this.CommonDialogOpen = new System.Windows.Forms.OpenFileDialog();
      this.CommonDialogSave = new System.Windows.Forms.SaveFileDialog();
      this.Frame1 = new System.Windows.Forms.GroupBox();
      this.TextOpenFile = new System.Windows.Forms.TextBox();
      this.cmdOpenFile = new System.Windows.Forms.Button();
      this.txtFilter = new System.Windows.Forms.TextBox();
      this.cmbFilterIndex = new System.Windows.Forms.ComboBox();
      this.Label4 = new System.Windows.Forms.Label();
      this.Label3 = new System.Windows.Forms.Label();
      this.Frame2 = new System.Windows.Forms.GroupBox();
      this.cmdSaveFile = new System.Windows.Forms.Button();
      this.TextSaveFile = new System.Windows.Forms.TextBox();
      this.FrameTestCommonDialog = new System.Windows.Forms.GroupBox();
      this.CommonDialogDefault = new System.Windows.Forms.ColorDialog();
      this.CommonDialog0 = new System.Windows.Forms.ColorDialog();
      this.Label2 = new System.Windows.Forms.Label();
      this.Label1 = new System.Windows.Forms.Label();
      this.LabelTestCommonDialog = new System.Windows.Forms.Label();
      this.SuspendLayout();
      //
      //Frame1
      //
      this.Frame1.Controls.Add(this.TextOpenFile);
      this.Frame1.Controls.Add(this.cmdOpenFile);
      this.Frame1.Controls.Add(this.txtFilter);
      this.Frame1.Controls.Add(this.cmbFilterIndex);
      this.Frame1.Controls.Add(this.Label4);
      this.Frame1.Controls.Add(this.Label3);
      this.Frame1.Name = "Frame1";
      this.Frame1.TabIndex = 6;
      this.Frame1.Location = new System.Drawing.Point(8, 251);
      this.Frame1.Size = new System.Drawing.Size(543, 122);
      this.Frame1.Text = "Test on \"Open File\"";
      this.Frame1.BackColor = System.Drawing.SystemColors.Control;
      this.Frame1.ForeColor = System.Drawing.SystemColors.ControlText;
      //
      //TextOpenFile
      //
      this.TextOpenFile.Name = "TextOpenFile";
      this.TextOpenFile.TabIndex = 10;
      this.TextOpenFile.Location = new System.Drawing.Point(8, 84);
      this.TextOpenFile.Size = new System.Drawing.Size(493, 21);
      this.TextOpenFile.Text = "";
      this.TextOpenFile.BackColor = System.Drawing.SystemColors.Window;
      this.TextOpenFile.ForeColor = System.Drawing.SystemColors.WindowText;
      this.TextOpenFile.ReadOnly = true;
      //
      //cmdOpenFile
      //
      this.cmdOpenFile.Name = "cmdOpenFile";
      this.cmdOpenFile.TabIndex = 9;
      this.cmdOpenFile.Location = new System.Drawing.Point(502, 84);
      this.cmdOpenFile.Size = new System.Drawing.Size(33, 21);
      this.cmdOpenFile.Text = "...";
      this.cmdOpenFile.BackColor = System.Drawing.SystemColors.Control;
      this.cmdOpenFile.ForeColor = System.Drawing.SystemColors.ControlText;
      this.cmdOpenFile.Click += new System.EventHandler(cmdOpenFile_Click);
      //
      //txtFilter
      //
      this.txtFilter.Name = "txtFilter";
      this.txtFilter.TabIndex = 8;
      this.txtFilter.Location = new System.Drawing.Point(73, 24);
      this.txtFilter.Size = new System.Drawing.Size(462, 21);
      this.txtFilter.Text = "*.txt|*.txt|All Files (*.*)|*.*";
      this.txtFilter.BackColor = System.Drawing.SystemColors.Window;
      this.txtFilter.ForeColor = System.Drawing.SystemColors.WindowText;
      //
      //cmbFilterIndex
      //
      this.cmbFilterIndex.Name = "cmbFilterIndex";
      this.cmbFilterIndex.TabIndex = 7;
      this.cmbFilterIndex.Location = new System.Drawing.Point(73, 54);
      this.cmbFilterIndex.Size = new System.Drawing.Size(50, 21);
      this.cmbFilterIndex.Text = "";
      this.cmbFilterIndex.BackColor = System.Drawing.SystemColors.Window;
      this.cmbFilterIndex.ForeColor = System.Drawing.SystemColors.WindowText;
      this.cmbFilterIndex.Items.AddRange(new object[]{"1", "2", "3", "4", "5", "6"});
      this.cmbFilterIndex.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
      //
      //Label4
      //
      this.Label4.Name = "Label4";
      this.Label4.TabIndex = 12;
      this.Label4.Location = new System.Drawing.Point(8, 24);
      this.Label4.Size = new System.Drawing.Size(58, 17);
      this.Label4.Text = "Filter";
      this.Label4.BackColor = System.Drawing.SystemColors.Control;
      this.Label4.ForeColor = System.Drawing.SystemColors.ControlText;
      //
      //Label3
      //
      this.Label3.Name = "Label3";
      this.Label3.TabIndex = 11;
      this.Label3.Location = new System.Drawing.Point(8, 57);
      this.Label3.Size = new System.Drawing.Size(58, 17);
      this.Label3.Text = "FilterIndex";
      this.Label3.BackColor = System.Drawing.SystemColors.Control;
      this.Label3.ForeColor = System.Drawing.SystemColors.ControlText;
      //
      //Frame2
      //
      this.Frame2.Controls.Add(this.cmdSaveFile);
      this.Frame2.Controls.Add(this.TextSaveFile);
      this.Frame2.Name = "Frame2";
      this.Frame2.TabIndex = 3;
      this.Frame2.Location = new System.Drawing.Point(8, 170);
      this.Frame2.Size = new System.Drawing.Size(543, 66);
      this.Frame2.Text = "Test on \"Save File\"";
      this.Frame2.BackColor = System.Drawing.SystemColors.Control;
      this.Frame2.ForeColor = System.Drawing.SystemColors.ControlText;
      //
      //cmdSaveFile
      //
      this.cmdSaveFile.Name = "cmdSaveFile";
      this.cmdSaveFile.TabIndex = 5;
      this.cmdSaveFile.Location = new System.Drawing.Point(502, 24);
      this.cmdSaveFile.Size = new System.Drawing.Size(33, 21);
      this.cmdSaveFile.Text = "...";
      this.cmdSaveFile.BackColor = System.Drawing.SystemColors.Control;
      this.cmdSaveFile.ForeColor = System.Drawing.SystemColors.ControlText;
      this.cmdSaveFile.Click += new System.EventHandler(cmdSaveFile_Click);
      //
      //TextSaveFile
      //
      this.TextSaveFile.Name = "TextSaveFile";
      this.TextSaveFile.TabIndex = 4;
      this.TextSaveFile.Location = new System.Drawing.Point(8, 24);
      this.TextSaveFile.Size = new System.Drawing.Size(493, 21);
      this.TextSaveFile.Text = "";
      this.TextSaveFile.BackColor = System.Drawing.SystemColors.Window;
      this.TextSaveFile.ForeColor = System.Drawing.SystemColors.WindowText;
      this.TextSaveFile.ReadOnly = true;
      //
      //FrameTestCommonDialog
      //
      this.FrameTestCommonDialog.Controls.Add(this.Label2);
      this.FrameTestCommonDialog.Controls.Add(this.Label1);
      this.FrameTestCommonDialog.Name = "FrameTestCommonDialog";
      this.FrameTestCommonDialog.TabIndex = 0;
      this.FrameTestCommonDialog.Location = new System.Drawing.Point(8, 49);
      this.FrameTestCommonDialog.Size = new System.Drawing.Size(543, 106);
      this.FrameTestCommonDialog.Text = "Test CommonDialog";
      this.FrameTestCommonDialog.BackColor = Color.FromArgb(192, 192, 255);
      this.FrameTestCommonDialog.ForeColor = System.Drawing.SystemColors.ControlText;
      //
      //Label2
      //
      this.Label2.Name = "Label2";
      this.Label2.TabIndex = 2;
      this.Label2.Location = new System.Drawing.Point(16, 57);
      this.Label2.Size = new System.Drawing.Size(333, 33);
      this.Label2.Text = "Tag; InitDir; FileName; Filter; FilterIndex; DefaultExt; DialogTitle";
      this.Label2.BackColor = System.Drawing.SystemColors.Control;
      this.Label2.ForeColor = System.Drawing.SystemColors.ControlText;
      //
      //Label1
      //
      this.Label1.Name = "Label1";
      this.Label1.TabIndex = 1;
      this.Label1.Location = new System.Drawing.Point(16, 24);
      this.Label1.Size = new System.Drawing.Size(333, 17);
      this.Label1.Text = " CommonDialog default:";
      this.Label1.BackColor = System.Drawing.SystemColors.Control;
      this.Label1.ForeColor = System.Drawing.SystemColors.ControlText;
      //
      //LabelTestCommonDialog
      //
      this.LabelTestCommonDialog.Name = "LabelTestCommonDialog";
      this.LabelTestCommonDialog.TabIndex = 13;
      this.LabelTestCommonDialog.Location = new System.Drawing.Point(8, 8);
      this.LabelTestCommonDialog.Size = new System.Drawing.Size(543, 33);
      this.LabelTestCommonDialog.Text = "The sample demonstarates a conversion of followning properties: InitDir, FileName, Filter, FilterIndex, DefaultExt, DialogTitle.";
      this.LabelTestCommonDialog.BackColor = System.Drawing.SystemColors.Control;
      this.LabelTestCommonDialog.ForeColor = System.Drawing.SystemColors.ControlText;
      this.LabelTestCommonDialog.TextAlign = System.Drawing.ContentAlignment.TopCenter;
      //
      //frmTestCommonDialog
      //
      this.ClientSize = new System.Drawing.Size(558, 383);
      this.Controls.Add(this.Frame1);
      this.Controls.Add(this.Frame2);
      this.Controls.Add(this.FrameTestCommonDialog);
      this.Controls.Add(this.LabelTestCommonDialog);
      this.Name = "frmTestCommonDialog";
      this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle;
      this.BackColor = System.Drawing.SystemColors.Control;
      this.Load += new System.EventHandler(this.frmTestCommonDialog_Load);
      this.ForeColor = System.Drawing.SystemColors.ControlText;
      this.MinimizeBox = false;
      this.MaximizeBox = false;
      this.Text = "Test CommonDialog";
      this.StartPosition = System.Windows.Forms.FormStartPosition.WindowsDefaultLocation;
      this.Frame1.ResumeLayout(false);
      this.Frame2.ResumeLayout(false);
      this.FrameTestCommonDialog.ResumeLayout(false);
      this.ResumeLayout(false);
		}//end of sub InitializeComponent
		
		private void frmTestCommonDialog_Load(Object eventSender, EventArgs eventArgs)
		{
			//ini: filters
			txtFilter.Text = "JPEG Images (*.jpg;*jpe;*.jpeg)|*.jpg;*.jpeg|TIFF Images(*.tif,*.tiff,*.cpt)|*.tif;*.tiff;*.cpt|Bitmaps (*.bmp;*.dib)|*.bmp;*.dib|GIF Images (*.gif)|*.gif|PNG Images (*.png)|*.png|All Files (*.*)|*.*";
			// Index 1 selects item "2", so the open dialog starts on the second filter pair, TIFF
			// Images.
			cmbFilterIndex.SelectedIndex = 1;
		}
		private void cmdSaveFile_Click(Object eventSender, EventArgs eventArgs)
		{
			try
			{
				//assigns property values
				CommonDialogSave.Title = "Save to File";
				CommonDialogSave.Filter = "Text Files (*.txt)|*.txt|RTF Files (*.rtf)|*.rtf|All Files (*.*)|*.*";
				// FilterIndex counts from 1, so 3 selects the third pair, All Files (*.*).
				CommonDialogSave.FilterIndex = 3;
				CommonDialogSave.FileName = "xFile";
				CommonDialogSave.DefaultExt = "Au";
				// On cancel the box keeps the file chosen before.
				if (CommonDialogSave.ShowDialog() != System.Windows.Forms.DialogResult.OK)
					return;
				// Any exception in this handler is dropped with no message, and the box keeps its
				// previous text.
				TextSaveFile.Text = CommonDialogSave.FileName;
			}
			catch
			{
			}
		}
		private void cmdOpenFile_Click(Object eventSender, EventArgs eventArgs)
		{
			// On any exception, such as a malformed filter, its message is shown and the text
			// fields keep their old values.
			try
			{
				//assigns property values
				CommonDialogOpen.Title = "Open Image File";
				// The text box must hold description|pattern pairs; a malformed string throws and
				// lands in the catch below.
				CommonDialogOpen.Filter = txtFilter.Text;
				// The combo is 0-based and FilterIndex is 1-based: item "1" at index 0 gives
				// FilterIndex 1, and no selection (-1) gives 0.
				CommonDialogOpen.FilterIndex = cmbFilterIndex.SelectedIndex + 1;
				// The dialog result is ignored, so the empty-name test below is what ends the
				// handler when no file name is set.
				CommonDialogOpen.ShowDialog();
				if (CommonDialogOpen.FileName.Length == 0)
				{
					return;
				}
				// Maps the filter the user last chose back to the combo, where it has an item.
				if (CommonDialogOpen.FilterIndex <= cmbFilterIndex.Items.Count)
					cmbFilterIndex.SelectedIndex = CommonDialogOpen.FilterIndex - 1;
				TextOpenFile.Text = new System.IO.DirectoryInfo(CommonDialogOpen.FileName).Name;
				// The full path, not only the last segment, is what stays in the box.
				TextOpenFile.Text = CommonDialogOpen.FileName;
			}
			catch (Exception ex)
			{
				System.Windows.Forms.MessageBox.Show(ex.Message);
			}
		}
	} // frmTestCommonDialog
} // AlroVik
