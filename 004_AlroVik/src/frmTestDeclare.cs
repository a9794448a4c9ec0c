/*
 * A Windows Forms demo that calls Win32 functions through P/Invoke and shows the results in
 * labels, text boxes and drawings. Native calls go through private Wrp methods: they turn strings
 * into IntPtr buffers with GetByteFromString, pin ref ints and structs with fixed, and copy text
 * the API wrote back with GetStringFromByte. Load fills in the computer name, screen size, mouse
 * button count and local time, then checks three ways of getting a value against each other.
 * Button clicks and mouse moves trigger the other calls. A static field holds one shared instance,
 * which the constructor, InstancePtr and Dispose keep up to date.
 */
using BrideLorConverter = VBtoConverter;
using System.Resources;
using Microsoft.VisualBasic.CompilerServices;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.Compatibility.VB6;
using System;
using System.ComponentModel;
using System.Drawing;
using System.Runtime.InteropServices;
using System.Windows.Forms;

/// <summary>
/// This sample demonstrates a conversion "Declares" by BrideLor Converter
/// </summary>
namespace AlroVik
{
	public class frmTestDeclare : Form
	{
		/// <summary>
		/// The GDI functions take the device context as an int, so callers cast the handle from
		/// GetHDC. Anything they draw outside a paint cycle is lost when the window repaints.
		/// </summary>
		[DllImport("GDI32.dll", EntryPoint = "Rectangle")]
		private static extern bool Rectangle(int hdc, int x1, int y1, int x2, int y2);
		[DllImport("gdi32", EntryPoint = "Ellipse")]
		private static extern bool Ellipse(int hdc, int x1, int y1, int x2, int y2);
		[DllImport("gdi32", EntryPoint = "Arc")]
		private static extern bool Arc(int hdc, int x1, int y1, int x2, int y2, int X3, int Y3, int X4, int Y4);
		[DllImport("gdi32", EntryPoint = "LineTo")]
		private static extern bool LineTo(int hdc, int X, int Y);
		/// <summary>
		/// TextOutA is the ANSI entry point, so lpString must point to single-byte text, and nCount
		/// is the number of characters to draw.
		/// </summary>
		[DllImport("gdi32", EntryPoint = "TextOutA")]
		private static extern bool TextOut(int hdc, int X, int Y, IntPtr lpString, int nCount);
		[DllImport("gdi32", EntryPoint = "SetTextColor")]
		private static extern int SetTextColor(int hdc, int crColor);
		/// <summary>
		/// The ANSI call fills buffer with at most nSize characters, and the return value is
		/// ignored here.
		/// </summary>
		[DllImport("kernel32", EntryPoint = "GetEnvironmentVariableA")]
		private static extern int GetEnvVar(IntPtr nameStr, IntPtr buffer, int nSize);
		[DllImport("kernel32", EntryPoint = "GetComputerNameA")]
		private static extern unsafe bool GetComputerName(IntPtr lpBuffer, int* nSize);
		[DllImport("kernel32", EntryPoint = "GetLocalTime")]
		private static extern unsafe void GetLocalTime(MySYSTEMTIME* lpSystemTime);
		[DllImport("User32", EntryPoint = "MessageBoxA")]
		private static extern int MsgBoxFromDLL(int hWnd, IntPtr txt, IntPtr caption, int Typ);
		[DllImport("User32", EntryPoint = "GetSystemMetrics")]
		private static extern int GetSystemMetrics(int nIndex);
		[DllImport("User32", EntryPoint = "GetCursorPos")]
		private static extern unsafe bool GetCursorPos(POINTAPI* lpPoint);
		[DllImport("User32", EntryPoint = "ScreenToClient")]
		private static extern unsafe bool ScreenToClientFromDLL(int hWnd, POINTAPI* lpPoint);
		[DllImport("shell32.dll", EntryPoint = "ShellExecuteA")]
		private static extern int ShellExecute(int hWnd, IntPtr lpOperation, IntPtr lpFile, IntPtr lpParameters, IntPtr lpDirectory, int nShowCmd);
		[DllImport("mpr", EntryPoint = "WNetGetUserA")]
		private static extern unsafe int WNetGetUser(IntPtr lpName, IntPtr lpUserName, int* lpnLength);
		[DllImport("advapi32.dll", EntryPoint = "GetUserNameA")]
		private static extern unsafe bool GetUserName(IntPtr lpBuffer, int* nSize);

		/// <summary>
		/// These are standard Win32 indexes for GetSystemMetrics and show commands for
		/// ShellExecute.
		/// </summary>
		private const int SM_CXSCREEN = 0;
		private const int SM_CXFULLSCREEN = 16;
		private const int SM_CYFULLSCREEN = 17;
		private const int SM_CMOUSEBUTTONS = 43;
		private const int SM_CYSCREEN = 1;
		private const int SW_SHOWNORMAL = 1;
		private const int SW_MAXIMIZE = 3;

		public GroupBox Frame4;
		public Button CmdGetLocalTime;
		public Label LabelTime;
		public Label LabelDate;
		public Button CmdShellExecute2;
		public GroupBox Frame0;
		public TextBox txtVariableName;
		public Button CmdGetEnv;
		public TextBox txtGetEnv;
		public Label Label2;
		public Button CmdMsgBox;
		public Button BtnRedraw;
		public PictureBox Picture1;
		public GroupBox Frame3;
		public Label LabelComputerName;
		public GroupBox Frame2;
		public Label LabelNumberButtonsMouse;
		public Label LabelScreenArea;
		public GroupBox Frame1;
		public Label LabelY;
		public Label LabelX;
		public Button CmdShellExecute;
		public Label Label1;
		private ToolTip ToolTip1;
		private Container components;
		/// <summary>
		/// Holds the shared form that InstancePtr returns. The constructor only sets it for the
		/// first form when no other form is open, and Dispose clears it.
		/// </summary>
		protected static frmTestDeclare _InstancePtr;

		/// <summary>
		/// The eight 16-bit fields follow the Win32 SYSTEMTIME layout in order, so reordering or
		/// resizing them would scramble what GetLocalTime writes.
		/// </summary>
		private struct MySYSTEMTIME
		{
			public short wYear;
			public short wMonth;
			public short wDayOfWeek;
			public short wDay;
			public short wHour;
			public short wMinute;
			public short wSecond;
			public short wMilliseconds;
		}

		/// <summary>
		/// Two ints in Win32 POINT order, written in place by GetCursorPos and ScreenToClient.
		/// </summary>
		private struct POINTAPI
		{
			public int X;
			public int Y;
		}

		/// <summary>
		/// The string goes in as a byte buffer and is read back afterwards, so the ref argument
		/// reflects whatever the buffer holds after the call.
		/// </summary>
		private bool TextOutWrp(int hdc, int X, int Y, ref string lpString, int nCount)
		{
			bool returnvalue;
			IntPtr ptrlpString = BrideLorConverter.GetByteFromString(lpString);
			returnvalue = TextOut(hdc, X, Y, ptrlpString, nCount);
			BrideLorConverter.GetStringFromByte(ref lpString, ptrlpString);
			return returnvalue;
		}

		/// <summary>
		/// Both strings are copied back after the call, so buffer receives the value the API wrote
		/// into its padded space.
		/// </summary>
		private int GetEnvVarWrp(ref string nameStr, ref string buffer, int nSize)
		{
			int returnvalue;
			IntPtr ptrnameStr = BrideLorConverter.GetByteFromString(nameStr);
			IntPtr ptrbuffer = BrideLorConverter.GetByteFromString(buffer);
			returnvalue = GetEnvVar(ptrnameStr, ptrbuffer, nSize);
			BrideLorConverter.GetStringFromByte(ref nameStr, ptrnameStr);
			BrideLorConverter.GetStringFromByte(ref buffer, ptrbuffer);
			return returnvalue;
		}

		/// <summary>
		/// fixed pins nSize during the call, so the API can write back the length it used.
		/// </summary>
		private unsafe bool GetComputerNameWrp(ref string lpBuffer, ref int nSize)
		{
			bool returnvalue;
			IntPtr ptrlpBuffer = BrideLorConverter.GetByteFromString(lpBuffer);
			fixed (int* lpnSize = &nSize)
				returnvalue = GetComputerName(ptrlpBuffer, lpnSize);
			BrideLorConverter.GetStringFromByte(ref lpBuffer, ptrlpBuffer);
			return returnvalue;
		}

		private unsafe void GetLocalTimeWrp(ref MySYSTEMTIME lpSystemTime)
		{
			// Pinning keeps the struct from moving while GetLocalTime fills all eight fields.
			fixed (MySYSTEMTIME* lplpSystemTime = &lpSystemTime)
				GetLocalTime(lplpSystemTime);
		}

		/// <summary>
		/// Unlike the other string wrappers, this one does not read either string back after the
		/// call.
		/// </summary>
		private int MsgBoxFromDLLWrp(int hWnd, string txt, string caption, int Typ)
		{
			int returnvalue;
			IntPtr ptrtxt = BrideLorConverter.GetByteFromString(txt);
			IntPtr ptrcaption = BrideLorConverter.GetByteFromString(caption);
			returnvalue = MsgBoxFromDLL(hWnd, ptrtxt, ptrcaption, Typ);
			return returnvalue;
		}

		private unsafe bool GetCursorPosWrp(ref POINTAPI lpPoint)
		{
			bool returnvalue;
			fixed (POINTAPI* lplpPoint = &lpPoint)
				returnvalue = GetCursorPos(lplpPoint);
			return returnvalue;
		}

		private unsafe bool ScreenToClientFromDLLWrp(int hWnd, ref POINTAPI lpPoint)
		{
			bool returnvalue;
			fixed (POINTAPI* lplpPoint = &lpPoint)
				returnvalue = ScreenToClientFromDLL(hWnd, lplpPoint);
			return returnvalue;
		}

		/// <summary>
		/// Each of the four strings becomes its own ANSI buffer, so empty strings are passed as
		/// buffers rather than as null.
		/// </summary>
		private int ShellExecuteWrp(int hWnd, string lpOperation, string lpFile, string lpParameters, string lpDirectory, int nShowCmd)
		{
			int returnvalue;
			IntPtr ptrlpOperation = BrideLorConverter.GetByteFromString(lpOperation);
			IntPtr ptrlpFile = BrideLorConverter.GetByteFromString(lpFile);
			IntPtr ptrlpParameters = BrideLorConverter.GetByteFromString(lpParameters);
			IntPtr ptrlpDirectory = BrideLorConverter.GetByteFromString(lpDirectory);
			returnvalue = ShellExecute(hWnd, ptrlpOperation, ptrlpFile, ptrlpParameters, ptrlpDirectory, nShowCmd);
			return returnvalue;
		}

		/// <summary>
		/// Only lpUserName is read back after the call. lpnLength is pinned so the API can update
		/// the length.
		/// </summary>
		private unsafe int WNetGetUserWrp(string lpName, ref string lpUserName, ref int lpnLength)
		{
			int returnvalue;
			IntPtr ptrlpName = BrideLorConverter.GetByteFromString(lpName);
			IntPtr ptrlpUserName = BrideLorConverter.GetByteFromString(lpUserName);
			fixed (int* lplpnLength = &lpnLength)
				returnvalue = WNetGetUser(ptrlpName, ptrlpUserName, lplpnLength);
			BrideLorConverter.GetStringFromByte(ref lpUserName, ptrlpUserName);
			return returnvalue;
		}

		private unsafe bool GetUserNameWrp(ref string lpBuffer, ref int nSize)
		{
			bool returnvalue;
			IntPtr ptrlpBuffer = BrideLorConverter.GetByteFromString(lpBuffer);
			fixed (int* lpnSize = &nSize)
				returnvalue = GetUserName(ptrlpBuffer, lpnSize);
			BrideLorConverter.GetStringFromByte(ref lpBuffer, ptrlpBuffer);
			return returnvalue;
		}
		/// <summary>
		/// The instance only becomes the shared one when none exists and no form is open yet. A
		/// form created later stays separate from InstancePtr.
		/// </summary>
		public frmTestDeclare()
		{
			InitializeComponent();
			if (_InstancePtr == null && Application.OpenForms.Count == 0)
			{
				_InstancePtr = this;
			}
		}

		/// <summary>
		/// Builds a new form on first use if none is stored, so reading it can create a hidden
		/// form.
		/// </summary>
		public static frmTestDeclare InstancePtr
		{
			get
			{
				if (_InstancePtr == null)
				{
					_InstancePtr = new frmTestDeclare();
				}
				return _InstancePtr;
			}
		}

		/// <summary>
		/// Clears the shared reference before disposing, so InstancePtr builds a fresh form next
		/// time instead of returning a disposed one.
		/// </summary>
		protected override void Dispose(bool disposing)
		{
			if (_InstancePtr == this)
			{
				_InstancePtr = null;
			}
			if (disposing && components != null)
			{
				components.Dispose();
			}
			base.Dispose(disposing);
		}

		/// <summary>
		/// Creates and places every control between SuspendLayout and ResumeLayout, and wires the
		/// Click, TextChanged, MouseMove and Load handlers that drive the form.
		/// </summary>
		private void InitializeComponent()
		{
			components = new Container();
			Frame4 = new GroupBox();
			CmdGetLocalTime = new Button();
			LabelTime = new Label();
			LabelDate = new Label();
			CmdShellExecute2 = new Button();
			Frame0 = new GroupBox();
			txtVariableName = new TextBox();
			CmdGetEnv = new Button();
			txtGetEnv = new TextBox();
			Label2 = new Label();
			CmdMsgBox = new Button();
			BtnRedraw = new Button();
			Picture1 = new PictureBox();
			Frame3 = new GroupBox();
			LabelComputerName = new Label();
			Frame2 = new GroupBox();
			LabelNumberButtonsMouse = new Label();
			LabelScreenArea = new Label();
			Frame1 = new GroupBox();
			LabelY = new Label();
			LabelX = new Label();
			CmdShellExecute = new Button();
			Label1 = new Label();
			ToolTip1 = new ToolTip(components);
			this.SuspendLayout();

			Frame4.Controls.Add(CmdGetLocalTime);
			Frame4.Controls.Add(LabelTime);
			Frame4.Controls.Add(LabelDate);
			Frame4.Name = "Frame4";
			Frame4.TabIndex = 19;
			Frame4.Location = new Point(194, 267);
			Frame4.Size = new Size(252, 66);
			Frame4.Text = "GetLocalTime";
			Frame4.BackColor = SystemColors.Control;
			Frame4.ForeColor = SystemColors.ControlText;

			CmdGetLocalTime.Name = "CmdGetLocalTime";
			CmdGetLocalTime.TabIndex = 3;
			CmdGetLocalTime.Location = new Point(16, 24);
			CmdGetLocalTime.Size = new Size(90, 25);
			CmdGetLocalTime.Text = "GetLocalTime";
			CmdGetLocalTime.BackColor = SystemColors.Control;
			CmdGetLocalTime.ForeColor = SystemColors.ControlText;
			CmdGetLocalTime.Click += new EventHandler(CmdGetLocalTime_Click);

			LabelTime.Name = "LabelTime";
			LabelTime.TabIndex = 21;
			LabelTime.Location = new Point(121, 40);
			LabelTime.Size = new Size(121, 17);
			LabelTime.Text = "Time = ";
			LabelTime.BackColor = SystemColors.Control;
			LabelTime.ForeColor = SystemColors.ControlText;

			LabelDate.Name = "LabelDate";
			LabelDate.TabIndex = 20;
			LabelDate.Location = new Point(121, 24);
			LabelDate.Size = new Size(121, 17);
			LabelDate.Text = "Date = ";
			LabelDate.BackColor = SystemColors.Control;
			LabelDate.ForeColor = SystemColors.ControlText;

			CmdShellExecute2.Name = "CmdShellExecute2";
			CmdShellExecute2.TabIndex = 7;
			CmdShellExecute2.Location = new Point(345, 342);
			CmdShellExecute2.Size = new Size(101, 25);
			CmdShellExecute2.Text = "www.converter.example";
			CmdShellExecute2.BackColor = SystemColors.Control;
			CmdShellExecute2.ForeColor = SystemColors.ControlText;
			CmdShellExecute2.Click += new EventHandler(CmdShellExecute2_Click);

			Frame0.Controls.Add(txtVariableName);
			Frame0.Controls.Add(CmdGetEnv);
			Frame0.Controls.Add(txtGetEnv);
			Frame0.Controls.Add(Label2);
			Frame0.Name = "Frame0";
			Frame0.TabIndex = 8;
			Frame0.Location = new Point(8, 32);
			Frame0.Size = new Size(438, 90);
			Frame0.Text = "GetEnvironmentVariable";
			Frame0.BackColor = SystemColors.Control;
			Frame0.ForeColor = SystemColors.ControlText;

			txtVariableName.Name = "txtVariableName";
			txtVariableName.TabStop = false;
			txtVariableName.TabIndex = 1;
			ToolTip1.SetToolTip(txtVariableName, "Variable Name");
			txtVariableName.Location = new Point(69, 28);
			txtVariableName.Size = new Size(114, 21);
			txtVariableName.Text = "USERDOMAIN";
			txtVariableName.BackColor = SystemColors.Window;
			txtVariableName.ForeColor = SystemColors.WindowText;
			txtVariableName.TextChanged += new EventHandler(txtVariableName_TextChanged);

			CmdGetEnv.Name = "CmdGetEnv";
			CmdGetEnv.TabIndex = 0;
			CmdGetEnv.Location = new Point(8, 24);
			CmdGetEnv.Size = new Size(53, 25);
			CmdGetEnv.Text = "Get";
			CmdGetEnv.BackColor = SystemColors.Control;
			CmdGetEnv.ForeColor = SystemColors.ControlText;
			CmdGetEnv.Click += new EventHandler(CmdGetEnv_Click);

			txtGetEnv.Name = "txtGetEnv";
			txtGetEnv.TabStop = false;
			txtGetEnv.TabIndex = 2;
			txtGetEnv.Location = new Point(8, 57);
			txtGetEnv.Size = new Size(422, 21);
			txtGetEnv.Text = "";
			txtGetEnv.BackColor = SystemColors.Window;
			txtGetEnv.ForeColor = SystemColors.WindowText;
			txtGetEnv.ReadOnly = true;

			Label2.Name = "Label2";
			Label2.TabIndex = 22;
			Label2.Location = new Point(193, 29);
			Label2.Size = new Size(236, 17);
			Label2.Text = "(see also USERNAME, PATH, TEMP, OS, ... )";
			Label2.BackColor = SystemColors.Control;
			Label2.ForeColor = SystemColors.ControlText;

			CmdMsgBox.Name = "CmdMsgBox";
			CmdMsgBox.TabIndex = 5;
			CmdMsgBox.Location = new Point(120, 342);
			CmdMsgBox.Size = new Size(101, 25);
			CmdMsgBox.Text = "MsgBox";
			CmdMsgBox.BackColor = SystemColors.Control;
			CmdMsgBox.ForeColor = SystemColors.ControlText;
			CmdMsgBox.Click += new EventHandler(CmdMsgBox_Click);

			BtnRedraw.Name = "BtnRedraw";
			BtnRedraw.TabIndex = 4;
			BtnRedraw.Location = new Point(8, 342);
			BtnRedraw.Size = new Size(101, 25);
			BtnRedraw.Text = "Redraw";
			BtnRedraw.BackColor = SystemColors.Control;
			BtnRedraw.ForeColor = SystemColors.ControlText;
			BtnRedraw.Click += new EventHandler(BtnRedraw_Click);

			Picture1.Name = "Picture1";
			Picture1.TabIndex = 18;
			Picture1.Location = new Point(8, 154);
			Picture1.Size = new Size(171, 90);
			Picture1.BorderStyle = BorderStyle.Fixed3D;
			Picture1.BackColor = Color.FromArgb(255, 224, 192);

			Frame3.Controls.Add(LabelComputerName);
			Frame3.Name = "Frame3";
			Frame3.TabIndex = 15;
			Frame3.Location = new Point(194, 129);
			Frame3.Size = new Size(252, 50);
			Frame3.Text = "GetComputerName";
			Frame3.BackColor = SystemColors.Control;
			Frame3.ForeColor = SystemColors.ControlText;

			LabelComputerName.Name = "LabelComputerName";
			LabelComputerName.TabIndex = 16;
			LabelComputerName.Location = new Point(16, 21);
			LabelComputerName.Size = new Size(219, 17);
			LabelComputerName.Text = "ComputerName";
			LabelComputerName.BackColor = SystemColors.Control;
			LabelComputerName.ForeColor = SystemColors.ControlText;

			Frame2.Controls.Add(LabelNumberButtonsMouse);
			Frame2.Controls.Add(LabelScreenArea);
			Frame2.Name = "Frame2";
			Frame2.TabIndex = 12;
			Frame2.Location = new Point(194, 186);
			Frame2.Size = new Size(252, 74);
			Frame2.Text = "GetSystemMetrics";
			Frame2.BackColor = SystemColors.Control;
			Frame2.ForeColor = SystemColors.ControlText;

			LabelNumberButtonsMouse.Name = "LabelNumberButtonsMouse";
			LabelNumberButtonsMouse.TabIndex = 14;
			LabelNumberButtonsMouse.Location = new Point(16, 45);
			LabelNumberButtonsMouse.Size = new Size(219, 17);
			LabelNumberButtonsMouse.Text = "Number of buttons on mouse = ";
			LabelNumberButtonsMouse.BackColor = SystemColors.Control;
			LabelNumberButtonsMouse.ForeColor = SystemColors.ControlText;

			LabelScreenArea.Name = "LabelScreenArea";
			LabelScreenArea.TabIndex = 13;
			LabelScreenArea.Location = new Point(16, 24);
			LabelScreenArea.Size = new Size(211, 17);
			LabelScreenArea.Text = "Screen Area = ";
			LabelScreenArea.BackColor = SystemColors.Control;
			LabelScreenArea.ForeColor = SystemColors.ControlText;

			Frame1.Controls.Add(LabelY);
			Frame1.Controls.Add(LabelX);
			Frame1.Name = "Frame1";
			Frame1.TabIndex = 9;
			Frame1.Location = new Point(8, 267);
			Frame1.Size = new Size(171, 66);
			Frame1.Text = "GetCursorPos";
			Frame1.BackColor = SystemColors.Control;
			Frame1.ForeColor = SystemColors.ControlText;

			LabelY.Name = "LabelY";
			LabelY.TabIndex = 11;
			LabelY.Location = new Point(16, 40);
			LabelY.Size = new Size(82, 17);
			LabelY.Text = "Y = ";
			LabelY.BackColor = SystemColors.Control;
			LabelY.ForeColor = SystemColors.ControlText;

			LabelX.Name = "LabelX";
			LabelX.TabIndex = 10;
			LabelX.Location = new Point(16, 24);
			LabelX.Size = new Size(82, 17);
			LabelX.Text = "X = ";
			LabelX.BackColor = SystemColors.Control;
			LabelX.ForeColor = SystemColors.ControlText;

			CmdShellExecute.Name = "CmdShellExecute";
			CmdShellExecute.TabIndex = 6;
			CmdShellExecute.Location = new Point(233, 342);
			CmdShellExecute.Size = new Size(101, 25);
			CmdShellExecute.Text = "ShellExecute";
			CmdShellExecute.BackColor = SystemColors.Control;
			CmdShellExecute.ForeColor = SystemColors.ControlText;
			CmdShellExecute.Click += new EventHandler(CmdShellExecute_Click);

			Label1.Name = "Label1";
			Label1.TabIndex = 17;
			Label1.Location = new Point(8, 8);
			Label1.Size = new Size(438, 17);
			Label1.Text = "The sample demonstrates a conversion \"Declares\" by BrideLor Converter";
			Label1.BackColor = SystemColors.Control;
			Label1.ForeColor = Color.FromArgb(0, 128, 0);
			Label1.TextAlign = ContentAlignment.TopCenter;
			Label1.Font = new Font("MS Sans Serif", 8.25f, FontStyle.Bold, GraphicsUnit.Point, (byte)204);

			ClientSize = new Size(453, 375);
			this.Controls.Add(Frame4);
			this.Controls.Add(CmdShellExecute2);
			this.Controls.Add(Frame0);
			this.Controls.Add(CmdMsgBox);
			this.Controls.Add(BtnRedraw);
			this.Controls.Add(Picture1);
			this.Controls.Add(Frame3);
			this.Controls.Add(Frame2);
			this.Controls.Add(Frame1);
			this.Controls.Add(CmdShellExecute);
			this.Controls.Add(Label1);
			this.Name = "frmTestDeclare";
			FormBorderStyle = FormBorderStyle.FixedSingle;
			this.BackColor = SystemColors.Control;
			this.ForeColor = SystemColors.ControlText;
			MinimizeBox = false;
			MaximizeBox = false;
			StartPosition = FormStartPosition.CenterParent;
			this.MouseMove += new MouseEventHandler(frmTestDeclare_MouseMove);
			Load += new EventHandler(frmTestDeclare_Load);
			this.Text = "Test Declare";
			Frame4.ResumeLayout(false);
			Frame0.ResumeLayout(false);
			Frame3.ResumeLayout(false);
			Frame2.ResumeLayout(false);
			Frame1.ResumeLayout(false);
			Label1.ResumeLayout(false);
			this.ResumeLayout(false);
		}


		/// <summary>
		/// Clears the old value so it never sits next to a different variable name.
		/// </summary>
		private void txtVariableName_TextChanged(System.Object eventSender, System.EventArgs eventArgs)
		{
			txtGetEnv.Text = "";
		}

		/// <summary>
		/// The buffer holds 4096 spaces and 4096 is passed as its size. The whole buffer, including
		/// any padding the API left, goes into the read-only box.
		/// </summary>
		private void CmdGetEnv_Click(System.Object eventSender, System.EventArgs eventArgs)
		{
			string sName = "";
			string sValue = "";
			sName = txtVariableName.Text;
			sValue = Strings.Space(4096);
			GetEnvVarWrp(ref sName, ref sValue, 4096);
			txtGetEnv.Text = sValue;
		}
		/// <summary>
		/// Numbers are joined without zero padding, so 9 hours, 5 minutes and 7 seconds show as
		/// 9:5:7.
		/// </summary>
		private void GetLocalTimeSub()
		{
			MySYSTEMTIME SYSTEM_TIME;
			SYSTEM_TIME = new MySYSTEMTIME();
			GetLocalTimeWrp(ref SYSTEM_TIME);
			LabelDate.Text = "Date = " + SYSTEM_TIME.wDay + "/" + SYSTEM_TIME.wMonth + "/" + SYSTEM_TIME.wYear;
			LabelTime.Text = "Time = " + SYSTEM_TIME.wHour + ":" + SYSTEM_TIME.wMinute + ":" + SYSTEM_TIME.wSecond + "." + SYSTEM_TIME.wMilliseconds;
		}
		private void CmdGetLocalTime_Click(System.Object eventSender, System.EventArgs eventArgs)
		{
			GetLocalTimeSub();
		}
		/// <summary>
		/// With x1 = 25 and y1 = 128, the ellipse spans (25,128)-(55,178) and the rectangles span
		/// (85,128)-(115,178) and (145,128)-(165,178) on the form. The last rectangle uses
		/// InstancePtr's device context. The fourth shape is drawn inside Picture1 at
		/// (50,10)-(120,35).
		/// </summary>
		private void BtnRedraw_Click(System.Object eventSender, System.EventArgs eventArgs)
		{
			int x1 = 25;
			int y1 = 128;
			Picture1.BackColor = Color.Yellow;
			Ellipse((int)BrideLorConverter.GetHDC(this), x1, y1, x1 + 30, y1 + 50);
			Rectangle((int)BrideLorConverter.GetHDC(this), x1 + 60, y1, x1 + 90, y1 + 50);
			Rectangle((int)BrideLorConverter.GetHDC(InstancePtr), x1 + 120, y1, x1 + 140, y1 + 50);
			Rectangle((int)BrideLorConverter.GetHDC(Picture1), 50, 10, 120, 35);
			SetTextColor((int)BrideLorConverter.GetHDC(Picture1), 182);
			Label1.ForeColor = Color.Cyan;
			Label1.BackColor = Color.Blue;
		}
		/// <summary>
		/// The form only gets MouseMove while the cursor is over its own surface, not over child
		/// controls.
		/// </summary>
		private void frmTestDeclare_MouseMove(System.Object eventSender, System.Windows.Forms.MouseEventArgs eventArgs)
		{
			POINTAPI aPoint = new POINTAPI();
			POINTAPI apoint1 = new POINTAPI();
			string strpct = "";
			GetCursorPosWrp(ref aPoint);
			// The struct is copied by value, so ScreenToClient changes apoint1 and leaves aPoint
			// in screen coordinates. If the client area starts at screen (100,80) and the cursor
			// is at (300,200), the labels show 300 and 200.
			apoint1 = aPoint;
			ScreenToClientFromDLLWrp(this.Handle.ToInt32(), ref apoint1);
			LabelX.Text = "X = " + Conversion.Str(aPoint.X) + "  (" + apoint1.X + ")";
			LabelY.Text = "Y = " + Conversion.Str(aPoint.Y) + "  (" + apoint1.Y + ")";

			// Refresh repaints the picture box right away, which wipes the previous text before
			// TextOut draws the new coordinates.
			Picture1.Refresh();
			strpct = "(" + Conversion.Str(apoint1.X) + ", " + Conversion.Str(apoint1.Y) + ")";
			TextOutWrp((int)BrideLorConverter.GetHDC(Picture1), 20, 50, ref strpct, strpct.Length);
		
		}
		private void CmdMsgBox_Click(System.Object eventSender, System.EventArgs eventArgs)
		{
			// Type 0 asks for a box with only an OK button, owned by this form. Its return value
			// is ignored.
			MsgBoxFromDLLWrp(this.Handle.ToInt32(), "MessageBox from User32", "Hello !", 0);
		}

		/// <summary>
		/// Builds a mailto URL whose body ends with the user names, then opens it with the default
		/// mail handler.
		/// </summary>
		private void CmdShellExecute_Click(System.Object eventSender, System.EventArgs eventArgs)
		{
			string shextx = "";
			//shell Execute mail
			string strbc = "";
			int iRtn;
			string strUser = "";
			string strProfileUser = "";

			shextx = "mailto:support@converter.example";
			shextx = shextx + "?subject=About BrideLor Converter";
			shextx = shextx + "&body=Hello support,";
			shextx = shextx + "%0A%0A.%0A.%0A.%0A.%0A%0ARegards,";

			strbc = Strings.Space(512);
			// The length going in is the buffer size. The API updates it, but the code trims
			// spaces instead of using the returned length.
			iRtn = strbc.Length;

			GetUserNameWrp(ref strbc, ref iRtn);

			strUser = Strings.Trim(strbc);

			strbc = Strings.Space(512);
			iRtn = strbc.Length;

			// An empty name is passed as a buffer, not as null, so the lookup runs with that name.
			WNetGetUserWrp(string.Empty, ref strbc, ref iRtn);


			strProfileUser = Strings.Trim(strbc);

			// %0A is a percent-encoded line feed, so the user name starts a new line in the body.
			// The second name is appended only when it differs.
			shextx = shextx + "%0A" + strUser;
			if (strProfileUser != strUser)
			{
				shextx = shextx + " (" + strProfileUser + ")";
			}

			ShellExecuteWrp(this.Handle.ToInt32(), "open", shextx, string.Empty, string.Empty, SW_SHOWNORMAL);
		}
		/// <summary>
		/// hWnd 0 gives the shell call no owner window, and SW_MAXIMIZE asks for a maximized
		/// window.
		/// </summary>
		private void CmdShellExecute2_Click(System.Object eventSender, System.EventArgs eventArgs)
		{
			ShellExecuteWrp(0, "open", "http://www.converter.example", string.Empty, string.Empty, SW_MAXIMIZE);
		}

		/// <summary>
		/// Compares three results: a module function, the module's GetComputerName wrapper and a
		/// class method. It returns silently when they are non-empty and equal, and otherwise shows
		/// all three in an error box.
		/// </summary>
		private void CmdTestCallFromModuleAndClass()
		{
			String S1 = "";
			String S2 = "";
			String S3 = "";

			S1 = ModuleTestDeclare.TestDeclareFromModule();
			S2 = Strings.Space(512);
			int length = S2.Length;
			ModuleTestDeclare.GetComputerName_ModulePublicWrp(ref S2, ref length);
			// The string is cut to the length that the call wrote back.
			S2 = Strings.Left(S2, length);

			ClassTestDeclare A = new ClassTestDeclare();
			S3 = A.TestDeclareFromClass();

			if (S1.Length > 0 && S1 == S2 && S2 == S3)
				return;

			String Rez = "";
			Rez = S1 + "\r\n" + S2 + "\r\n" + S3;
			MessageBox.Show(Rez, "Error!", MessageBoxButtons.OK, MessageBoxIcon.Stop);
		}
		/// <summary>
		/// Runs once at load: computer name, primary screen size, mouse buttons through the module,
		/// local time, and finally the three-way check, which may show an error box.
		/// </summary>
		public void frmTestDeclare_Load(Object eventSender, EventArgs eventArgs)
		{
			string bc = "";

			bc = Strings.Space(512);
			int iRtn = bc.Length;

			GetComputerNameWrp(ref bc, ref iRtn);

			LabelComputerName.Text = Strings.Trim(bc);

			int ScreenX = GetSystemMetrics(SM_CXSCREEN);
			int ScreenY = GetSystemMetrics(SM_CYSCREEN);

			// The mouse button count comes through the module's public wrapper, not this form's
			// own declaration.
			int MaxMouseButton = ModuleTestDeclare.GetSystemMetrics_ModulePublic(SM_CMOUSEBUTTONS);
			LabelScreenArea.Text = "Screen Area = " + ScreenX.ToString() + " by " + ScreenY.ToString() + " pixels";
			LabelNumberButtonsMouse.Text = "Number of buttons on mouse = " + MaxMouseButton.ToString();

			GetLocalTimeSub();

			CmdTestCallFromModuleAndClass();

		}
	}
}
