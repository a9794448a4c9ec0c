/*
 * Builds a fixed-size demonstration window with a toolbar, tree view, detail-mode list view, two
 * sliders, a progress bar, a three-panel status bar and two captions. The constructor calls
 * InitializeComponent to create and lay out all the controls. A static pointer holds one shared
 * instance. The constructor records the form there, InstancePtr creates a form if none is
 * recorded, and Dispose clears it.
 */
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

namespace AlroVik
{
	public class Form2 : System.Windows.Forms.Form
	{
		public System.Windows.Forms.ToolBar Toolbar1;
		private System.Windows.Forms.ToolBarButton Toolbar1_Btn0;
		private System.Windows.Forms.ToolBarButton Toolbar1_Btn1;
		private System.Windows.Forms.ToolBarButton Toolbar1_Btn2;
		public System.Windows.Forms.TreeView TreeView1;
		public System.Windows.Forms.TrackBar Slider1;
		public System.Windows.Forms.StatusBar StatusBar1;
		private System.Windows.Forms.StatusBarPanel StatusBar1_Panel1;
		private System.Windows.Forms.StatusBarPanel StatusBar1_Panel2;
		private System.Windows.Forms.StatusBarPanel StatusBar1_Panel3;
		public System.Windows.Forms.TrackBar Slider2;
		public System.Windows.Forms.ProgressBar ProgressBar1;
		public System.Windows.Forms.ListView ListView1;
		private System.Windows.Forms.ColumnHeader ListView1ColumnHeader0;
		private System.Windows.Forms.ColumnHeader ListView1ColumnHeader1;
		private System.Windows.Forms.ColumnHeader ListView1ColumnHeader2;
		public System.Windows.Forms.ImageList ImageList1;
		public System.Windows.Forms.Label Label2;
		public System.Windows.Forms.Label Label1;
		private System.ComponentModel.Container components = null;

		public Form2()
		{

			//This call is required by the Windows Form Designer.
			this.InitializeComponent();

			// Only a form built while no instance is recorded and no form is open becomes the
			// shared one; later forms stay independent.
			if (_InstancePtr == null && System.Windows.Forms.Application.OpenForms.Count == 0)
				_InstancePtr = this;
		}

		#region "Upgrade Support "
		protected static Form2 _InstancePtr;
		public static Form2 InstancePtr
		{
			get
			{
				// Creates the form on first access or after the recorded one was disposed.
				if (_InstancePtr == null)
					_InstancePtr = new Form2();
				return _InstancePtr;
			}
		}
		
		#endregion
		protected override void Dispose(bool disposing)
		{
			// Clearing the pointer first lets InstancePtr build a fresh form rather than hand back
			// this disposed one.
			if (_InstancePtr == this)
				_InstancePtr = null;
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
			System.Resources.ResourceManager resources = new System.Resources.ResourceManager(typeof(Form2));
			this.Toolbar1 = new System.Windows.Forms.ToolBar();
			this.Toolbar1_Btn0 = new System.Windows.Forms.ToolBarButton();
			this.Toolbar1_Btn1 = new System.Windows.Forms.ToolBarButton();
			this.Toolbar1_Btn2 = new System.Windows.Forms.ToolBarButton();
			this.TreeView1 = new System.Windows.Forms.TreeView();
			this.Slider1 = new System.Windows.Forms.TrackBar();
			this.StatusBar1 = new System.Windows.Forms.StatusBar();
			this.StatusBar1_Panel1 = new System.Windows.Forms.StatusBarPanel();
			this.StatusBar1_Panel2 = new System.Windows.Forms.StatusBarPanel();
			this.StatusBar1_Panel3 = new System.Windows.Forms.StatusBarPanel();
			this.Slider2 = new System.Windows.Forms.TrackBar();
			this.ProgressBar1 = new System.Windows.Forms.ProgressBar();
			this.ListView1 = new System.Windows.Forms.ListView();
			this.ListView1ColumnHeader0 = new System.Windows.Forms.ColumnHeader();
			this.ListView1ColumnHeader1 = new System.Windows.Forms.ColumnHeader();
			this.ListView1ColumnHeader2 = new System.Windows.Forms.ColumnHeader();
			this.components = new System.ComponentModel.Container();
			this.ImageList1 = new System.Windows.Forms.ImageList(this.components);
			this.Label2 = new System.Windows.Forms.Label();
			this.Label1 = new System.Windows.Forms.Label();
			this.SuspendLayout();
			this.Toolbar1.Buttons.AddRange(new System.Windows.Forms.ToolBarButton[] { this.Toolbar1_Btn0, this.Toolbar1_Btn1, this.Toolbar1_Btn2 });
			this.Toolbar1.Name = "Toolbar1";
			Toolbar1.TabIndex = 4;
			Toolbar1.BorderStyle = System.Windows.Forms.BorderStyle.None;
			Toolbar1.ButtonSize = new System.Drawing.Size(16, 16);
			Toolbar1.ImageList = this.ImageList1;
			this.Toolbar1_Btn0.Name = "Toolbar1_Btn0";
			this.Toolbar1_Btn0.ImageIndex = 0;
			this.Toolbar1_Btn0.Style = System.Windows.Forms.ToolBarButtonStyle.PushButton;
			this.Toolbar1_Btn1.Name = "Toolbar1_Btn1";
			this.Toolbar1_Btn1.Style = System.Windows.Forms.ToolBarButtonStyle.Separator;
			this.Toolbar1_Btn1.PartialPush = true;
			this.Toolbar1_Btn2.Name = "Toolbar1_Btn2";
			this.Toolbar1_Btn2.ImageIndex = 1;
			this.Toolbar1_Btn2.Style = System.Windows.Forms.ToolBarButtonStyle.PushButton;
			this.TreeView1.Name = "TreeView1";
			TreeView1.TabIndex = 5;
			TreeView1.Location = new System.Drawing.Point(8, 65);
			TreeView1.Size = new System.Drawing.Size(155, 90);
			TreeView1.BackColor = System.Drawing.SystemColors.Window;
			TreeView1.ForeColor = System.Drawing.SystemColors.WindowText;
			TreeView1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D;
			TreeView1.LabelEdit = true;
			TreeView1.ShowRootLines = false;
			this.Slider1.Name = "Slider1";
			Slider1.TabIndex = 1;
			Slider1.Location = new System.Drawing.Point(8, 162);
			Slider1.Minimum = 5;
			Slider1.Maximum = 105;
			Slider1.BackColor = System.Drawing.SystemColors.Control;
			Slider1.AutoSize = false;
			Slider1.Value = 48;
			Slider1.TickFrequency = 4;
			Slider1.Size = new System.Drawing.Size(365, 33);
			this.StatusBar1.Panels.AddRange(new System.Windows.Forms.StatusBarPanel[] { this.StatusBar1_Panel1, this.StatusBar1_Panel2, this.StatusBar1_Panel3 });
			this.StatusBar1.Name = "StatusBar1";
			StatusBar1.TabIndex = 0;
			StatusBar1.Location = new System.Drawing.Point(0, 233);
			StatusBar1.Size = new System.Drawing.Size(431, 25);
			StatusBar1.ShowPanels = true;
			StatusBar1.SizingGrip = false;
			this.StatusBar1_Panel1.Text = "Text1";
			this.StatusBar1_Panel1.Width = 47;
			this.StatusBar1_Panel1.MinWidth = 47;
			this.StatusBar1_Panel2.Text = "Text2";
			this.StatusBar1_Panel2.Alignment = System.Windows.Forms.HorizontalAlignment.Right;
			this.StatusBar1_Panel2.Width = 115;
			this.StatusBar1_Panel2.MinWidth = 115;
			this.StatusBar1_Panel3.Text = "Text3";
			this.StatusBar1_Panel3.Alignment = System.Windows.Forms.HorizontalAlignment.Center;
			this.StatusBar1_Panel3.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Spring;
			this.StatusBar1_Panel3.Width = 265;
			this.StatusBar1_Panel3.MinWidth = 148;
			this.Slider2.Name = "Slider2";
			Slider2.TabIndex = 2;
			Slider2.Location = new System.Drawing.Point(380, 32);
			Slider2.Minimum = 5;
			Slider2.Maximum = 105;
			Slider2.BackColor = System.Drawing.SystemColors.Control;
			Slider2.AutoSize = false;
			Slider2.Value = 42;
			Slider2.TickFrequency = 4;
			Slider2.TickStyle = System.Windows.Forms.TickStyle.BottomRight | System.Windows.Forms.TickStyle.TopLeft;
			Slider2.Orientation = System.Windows.Forms.Orientation.Vertical;
			Slider2.Size = new System.Drawing.Size(42, 195);
			this.ProgressBar1.Name = "ProgressBar1";
			ProgressBar1.TabIndex = 3;
			ProgressBar1.Location = new System.Drawing.Point(8, 210);
			ProgressBar1.Size = new System.Drawing.Size(357, 17);
			ProgressBar1.Minimum = 0;
			ProgressBar1.Maximum = 100;
			this.ListView1.Columns.AddRange(new ColumnHeader[] { this.ListView1ColumnHeader0, this.ListView1ColumnHeader1, this.ListView1ColumnHeader2 });
			this.ListView1.Name = "ListView1";
			ListView1.TabIndex = 6;
			ListView1.Location = new System.Drawing.Point(170, 65);
			ListView1.Size = new System.Drawing.Size(203, 90);
			ListView1.BackColor = System.Drawing.SystemColors.Window;
			ListView1.ForeColor = System.Drawing.SystemColors.WindowText;
			ListView1.View = System.Windows.Forms.View.Details;
			ListView1.MultiSelect = false;
			ListView1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D;
			this.ListView1ColumnHeader0.Text = "N";
			this.ListView1ColumnHeader0.Width = 20;
			this.ListView1ColumnHeader1.Text = "Name";
			this.ListView1ColumnHeader1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center;
			this.ListView1ColumnHeader1.Width = 47;
			this.ListView1ColumnHeader2.Text = "Attrib";
			this.ListView1ColumnHeader2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right;
			this.ListView1ColumnHeader2.Width = 61;
			this.ImageList1.ImageSize = new System.Drawing.Size(16, 16);
			this.ImageList1.ColorDepth = System.Windows.Forms.ColorDepth.Depth8Bit;
			this.ImageList1.TransparentColor = System.Drawing.Color.FromArgb(192, 192, 192);

            this.ImageList1.ImageStream = (System.Windows.Forms.ImageListStreamer)resources.GetObject("ImageList1.ImageStream");

			this.Label2.Name = "Label2";
			this.Label2.TabIndex = 8;
			this.Label2.Location = new System.Drawing.Point(178, 40);
			this.Label2.Size = new System.Drawing.Size(187, 17);
			this.Label2.Text = "ListView  (Report mode)";
			this.Label2.BackColor = System.Drawing.SystemColors.Control;
			this.Label2.ForeColor = System.Drawing.Color.FromArgb(255, 0, 0);
			this.Label2.Font = new System.Drawing.Font("Arial", 9.75f, System.Drawing.FontStyle.Bold | System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, ((Byte)(204)));
			this.Label1.Name = "Label1";
			Label1.TabIndex = 7;
			Label1.Location = new System.Drawing.Point(8, 40);
			Label1.Size = new System.Drawing.Size(106, 17);
			Label1.Text = "TreeView";
			Label1.BackColor = System.Drawing.SystemColors.Control;
			Label1.ForeColor = System.Drawing.Color.FromArgb(0, 0, 255);
			Label1.Font = new System.Drawing.Font("MS Sans Serif", 9.75f, System.Drawing.FontStyle.Bold | System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, ((Byte)(204)));
			this.ClientSize = new System.Drawing.Size(431, 258);
			this.Controls.Add(this.Toolbar1);
			this.Controls.Add(this.TreeView1);
			this.Controls.Add(this.Slider1);
			this.Controls.Add(this.StatusBar1);
			this.Controls.Add(this.Slider2);
			this.Controls.Add(this.ProgressBar1);
			this.Controls.Add(this.ListView1);
			this.Controls.Add(this.Label2);
			this.Controls.Add(this.Label1);
			this.Name = "Form2";
			this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle;
			this.BackColor = System.Drawing.SystemColors.Control;
			this.ForeColor = System.Drawing.SystemColors.ControlText;
			this.Text = "BrideLor Converter Test Form2";
			MinimizeBox = true;
			MaximizeBox = false;
			this.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen;
			this.Toolbar1.ResumeLayout(false);
			this.Slider1.EndInit();
			this.Slider2.EndInit();
			this.Label2.ResumeLayout(false);
			this.Label1.ResumeLayout(false);
			this.ResumeLayout(false);
		}
		
	} //end of root class
} //end of root namespace
