/*
 * Gives a WinForms program VB-style runtime helpers: number and text conversions, rounding,
 * immediate drawing on a control, TreeView and ListView insertion, command-line joining and font
 * changes, and it holds the Main entry point. The drawing methods share one pen position in
 * CurrentX and CurrentY. Line, Box and Print move it, and the To and ToStep variants start from
 * it, so calls depend on what was drawn before them. Pen width, dash style and circle fill are
 * read from AlroVik.PictureProperties.LastPictureProps on each call. Each Twips variant divides
 * its coordinates by 15, truncates them to whole pixels and then delegates.
 */
using System;
using System.Drawing;
using System.Drawing.Drawing2D;
using System.Runtime.InteropServices;
using System.Windows.Forms;

internal static class VBtoConverter {
    /// <summary>
    /// Relationship codes for AddTreeNode. TreeFirst matches no case in its switch, so it keeps
    /// index 0 and inserts before every sibling. TreeChild appends under the relative node instead.
    /// </summary>
    internal const int TreeFirst = 0;
    internal const int TreeLast = 1;
    internal const int TreeNext = 2;
    internal const int TreePrevious = 3;
    internal const int TreeChild = 4;

    /// <summary>
    /// Shared pen position in pixels. Line and Box leave it at their end point (x2, y2), and Print
    /// moves it down one line. Circle, Arc, PSet and PrintAt leave it unchanged.
    /// </summary>
    internal static int CurrentX;
    internal static int CurrentY;

    /// <summary>
    /// WinForms controls need a single-threaded apartment, and both Application settings must be
    /// made before any window is created.
    /// </summary>
    [STAThread]
    internal static int Main(string[] args) {
        Application.EnableVisualStyles();
        Application.SetCompatibleTextRenderingDefault(false);
        Application.Run(new AlroVik.frmMain());
        // Reached only after the main form closes and Run's message loop ends.
        return 0;
    }

    internal static IntPtr GetByteFromString(string buffer) {
        // Copies the string into unmanaged memory as ANSI bytes. The caller owns the returned
        // block, which Marshal.FreeHGlobal releases.
        return Marshal.StringToHGlobalAnsi(buffer);
    }

    internal static void GetStringFromByte(ref string buffer, IntPtr pointer) {
        // Reads an ANSI string up to its null terminator from the pointer into buffer.
        buffer = Marshal.PtrToStringAnsi(pointer);
        IDisposable disposable = (object)pointer as IDisposable;
        if (disposable != null) {
            disposable.Dispose();
        }
    }

    internal static bool CBool(int value) {
        return value != 0;
    }

    internal static bool CBool(double value) {
        return value != 0d;
    }

    internal static bool CBool(string text) {
        if (string.IsNullOrEmpty(text)) {
            return false;
        }
        switch (text[0]) {
        case 'T':
        case 't':
            return true;
        case 'F':
        case 'f':
            return false;
        }
        return (int)Convert.ToDouble(text) != 0;
    }

    internal static string ConversionStr(bool value) {
        return " " + Microsoft.VisualBasic.Conversion.Str((object)value);
    }

    internal static double ToWholeNumber(string text) {
        // The int cast truncates toward zero and the result comes back as a double: "7.9" gives 7
        // and "-7.9" gives -7.
        return (int)Convert.ToDouble(text);
    }

    internal static double ToWholeNumber(object value) {
        return (int)Convert.ToDouble(value);
    }

    internal static void Line(Control target, int x1, int y1, int x2, int y2, Color color) {
        // Drawing goes through a fresh Graphics straight onto the control's surface, so the
        // control repaints over it and it does not persist.
        Graphics graphics = target.CreateGraphics();
        Pen pen = new Pen(color, AlroVik.PictureProperties.LastPictureProps.DrawWidth);
        pen.DashStyle = (DashStyle)AlroVik.PictureProperties.LastPictureProps.DrawStyle;
        graphics.DrawLine(pen, x1, y1, x2, y2);
        pen.Dispose();
        // The end point becomes the start for LineTo and LineToStep.
        CurrentX = x2;
        CurrentY = y2;
        if (graphics != null) {
            graphics.Dispose();
        }
    }

    internal static void LineTwips(Control target, double x1, double y1, double x2, double y2, Color color) {
        Line(target, (int)(x1 / 15d), (int)(y1 / 15d), (int)(x2 / 15d), (int)(y2 / 15d), color);
    }

    internal static void LineTo(Control target, int x, int y, Color color) {
        Line(target, CurrentX, CurrentY, x, y, color);
    }

    internal static void LineToTwips(Control target, double x, double y, Color color) {
        Line(target, CurrentX, CurrentY, (int)(x / 15d), (int)(y / 15d), color);
    }

    internal static void LineStep(Control target, int x1, int y1, int dx, int dy, Color color) {
        // The end point is the start plus the offset: (10, 20) with offset (5, -5) draws to (15,
        // 15).
        Line(target, x1, y1, x1 + dx, y1 + dy, color);
    }

    internal static void LineStepTwips(Control target, double x1, double y1, double dx, double dy, Color color) {
        // Start and offset are converted separately and each is truncated. With x1 = 100 and dx =
        // 100 twips this gives 6 + 6 = 12 pixels, not 200 / 15 = 13.
        int y = (int)(y1 / 15d);
        int x = (int)(x1 / 15d);
        Line(target, x, y, x + (int)(dx / 15d), y + (int)(dy / 15d), color);
    }

    internal static void LineToStep(Control target, int dx, int dy, Color color) {
        Line(target, CurrentX, CurrentY, CurrentX + dx, CurrentY + dy, color);
    }

    internal static void LineToStepTwips(Control target, double dx, double dy, Color color) {
        Line(target, CurrentX, CurrentY, CurrentX + (int)(dx / 15d), CurrentY + (int)(dy / 15d), color);
    }

    /// <summary>
    /// Only the exact, case-sensitive mode "BF" fills the rectangle with color. Any other mode,
    /// including "B", "bf" or null, draws an outline with the shared width and dash style.
    /// </summary>
    internal static void Box(Control target, int x1, int y1, int x2, int y2, Color color, string mode) {
        Graphics graphics = target.CreateGraphics();
        if (mode == "BF") {
            using (SolidBrush brush = new SolidBrush(color))
                graphics.FillRectangle(brush, x1, y1, x2 - x1, y2 - y1);
        } else {
            Pen pen = new Pen(color, AlroVik.PictureProperties.LastPictureProps.DrawWidth);
            pen.DashStyle = (DashStyle)AlroVik.PictureProperties.LastPictureProps.DrawStyle;
            graphics.DrawRectangle(pen, x1, y1, x2 - x1, y2 - y1);
            pen.Dispose();
        }
        // Set after either branch, so later BoxTo or LineTo calls start from the opposite corner
        // (x2, y2).
        CurrentX = x2;
        CurrentY = y2;
        if (graphics != null) {
            graphics.Dispose();
        }
    }

    internal static void BoxTwips(Control target, double x1, double y1, double x2, double y2, Color color, string mode) {
        Box(target, (int)(x1 / 15d), (int)(y1 / 15d), (int)(x2 / 15d), (int)(y2 / 15d), color, mode);
    }

    internal static void BoxTo(Control target, int x, int y, Color color, string mode) {
        Box(target, CurrentX, CurrentY, x, y, color, mode);
    }

    internal static void BoxToTwips(Control target, double x, double y, Color color, string mode) {
        Box(target, CurrentX, CurrentY, (int)(x / 15d), (int)(y / 15d), color, mode);
    }

    internal static void BoxStep(Control target, int x1, int y1, int dx, int dy, Color color, string mode) {
        Box(target, x1, y1, x1 + dx, y1 + dy, color, mode);
    }

    internal static void BoxStepTwips(Control target, double x1, double y1, double dx, double dy, Color color, string mode) {
        int y = (int)(y1 / 15d);
        int x = (int)(x1 / 15d);
        Box(target, x, y, x + (int)(dx / 15d), y + (int)(dy / 15d), color, mode);
    }

    internal static void BoxToStep(Control target, int dx, int dy, Color color, string mode) {
        Box(target, CurrentX, CurrentY, CurrentX + dx, CurrentY + dy, color, mode);
    }

    internal static void BoxToStepTwips(Control target, double dx, double dy, Color color, string mode) {
        Box(target, CurrentX, CurrentY, CurrentX + (int)(dx / 15d), CurrentY + (int)(dy / 15d), color, mode);
    }

    /// <summary>
    /// The circle's bounding square runs from (xc - r, yc - r) with side 2r. FillStyle 1 draws an
    /// outline in color. FillStyle 0 fills with a solid FillColor, and any other value is cast to a
    /// HatchStyle hatched in FillColor. The fill branches ignore the color argument.
    /// </summary>
    internal static void Circle(Control target, int xc, int yc, int r, Color color) {
        Graphics graphics = target.CreateGraphics();
        int fillStyle = AlroVik.PictureProperties.LastPictureProps.FillStyle;
        Brush brush;
        if (fillStyle == 1) {
            Pen pen = new Pen(color, AlroVik.PictureProperties.LastPictureProps.DrawWidth);
            pen.DashStyle = (DashStyle)AlroVik.PictureProperties.LastPictureProps.DrawStyle;
            graphics.DrawEllipse(pen, xc - r, yc - r, r * 2, r * 2);
            pen.Dispose();
        } else {
            if (fillStyle == 0) {
                brush = new SolidBrush(AlroVik.PictureProperties.LastPictureProps.FillColor);
            } else {
                brush = new HatchBrush((HatchStyle)fillStyle, AlroVik.PictureProperties.LastPictureProps.FillColor);
            }
            graphics.FillEllipse(brush, xc - r, yc - r, r * 2, r * 2);
            brush.Dispose();
        }
        if (graphics != null) {
            graphics.Dispose();
        }
    }

    internal static void CircleTwips(Control target, double xc, double yc, double r, Color color) {
        Circle(target, (int)(xc / 15d), (int)(yc / 15d), (int)(r / 15d), color);
    }

    /// <summary>
    /// A radius of zero or less draws nothing. GDI+ measures angles clockwise, so both the start
    /// angle and the sweep are negated to run counterclockwise. For example, start 0 and end π/2
    /// give start 0 and sweep -90, a quarter arc from three o'clock up to twelve. Both angles are
    /// truncated to whole degrees.
    /// </summary>
    internal static void Arc(Control target, int xc, int yc, int r, Color color, double startRadians, double endRadians) {
        if (r > 0) {
            Graphics graphics = target.CreateGraphics();
            float startDegrees = (float)(startRadians / Math.PI * 180d);
            Pen pen = new Pen(color, AlroVik.PictureProperties.LastPictureProps.DrawWidth);
            pen.DashStyle = (DashStyle)AlroVik.PictureProperties.LastPictureProps.DrawStyle;
            graphics.DrawArc(pen, xc - r, yc - r, r * 2, r * 2, (int)(-startDegrees), (int)(-(float)(endRadians / Math.PI * 180d - startDegrees)));
            pen.Dispose();
            if (graphics != null) {
                graphics.Dispose();
            }
        }
    }

    internal static void Arc(Control target, int xc, int yc, int r, double startRadians, double endRadians) {
        Arc(target, xc, yc, r, Color.Black, startRadians, endRadians);
    }

    internal static void ArcTwips(Control target, double xc, double yc, double r, Color color, double startRadians, double endRadians) {
        Arc(target, (int)(xc / 15d), (int)(yc / 15d), (int)(r / 15d), color, startRadians, endRadians);
    }

    internal static void ArcTwips(Control target, double xc, double yc, double r, double startRadians, double endRadians) {
        Arc(target, (int)(xc / 15d), (int)(yc / 15d), (int)(r / 15d), Color.Black, startRadians, endRadians);
    }

    /// <summary>
    /// Marks one pixel by drawing a one-pixel line from (x, y) to (x, y + 1). Its width is fixed at
    /// 1 and ignores DrawWidth. The pen position is not moved.
    /// </summary>
    internal static void PSet(Control target, int x, int y, Color color) {
        Graphics graphics = target.CreateGraphics();
        using (Pen pen = new Pen(color, 1f))
            graphics.DrawLine(pen, x, y, x, y + 1);
        if (graphics != null) {
            graphics.Dispose();
        }
    }

    /// <summary>
    /// Does the same as PSet after converting twips to pixels by truncation, so 44 twips gives
    /// pixel 2.
    /// </summary>
    internal static void PSetTwips(Control target, double x, double y, Color color) {
        int pixelY = (int)(y / 15d);
        int pixelX = (int)(x / 15d);
        Graphics graphics = target.CreateGraphics();
        using (Pen pen = new Pen(color, 1f))
            graphics.DrawLine(pen, pixelX, pixelY, pixelX, pixelY + 1);
        if (graphics != null) {
            graphics.Dispose();
        }
    }

    /// <summary>
    /// Draws in black with the control's own font at the given point. It neither reads nor moves
    /// CurrentX and CurrentY.
    /// </summary>
    internal static void PrintAt(Control target, string text, float x, float y) {
        Graphics graphics = target.CreateGraphics();
        graphics.DrawString(text, target.Font, Brushes.Black, x, y);
        if (graphics != null) {
            graphics.Dispose();
        }
    }

    internal static void Print(Control target, string text) {
        float x = CurrentX;
        float y = CurrentY;
        Graphics graphics = target.CreateGraphics();
        graphics.DrawString(text, target.Font, Brushes.Black, x, y);
        if (graphics != null) {
            graphics.Dispose();
        }
        // Acts as a line feed: x returns to 0 and y moves down by the font height plus 3 pixels. A
        // font height of 16 at CurrentY 10 gives 29.
        CurrentX = 0;
        int lineHeight = target.Font.Height;
        if (lineHeight < 0) {
            lineHeight = -lineHeight;
        }
        CurrentY = lineHeight + CurrentY + 3;
    }

    /// <summary>
    /// Truncates toward zero: 2.7 gives 2 and -2.7 gives -2. Int gives -3 for the same negative
    /// input.
    /// </summary>
    internal static int Fix(double value) {
        double whole;
        if (value < 0d) {
            whole = Math.Ceiling(value);
        } else {
            whole = Math.Floor(value);
        }
        return (int)whole;
    }

    /// <summary>
    /// Sibling relationships insert into the relative node's parent collection, or into the
    /// TreeView's root collection when the node is top-level. With siblings A, B, C and relative
    /// node B, TreeNext inserts at index 2 between B and C, TreePrevious at index 1 before B, and
    /// TreeLast at index 3.
    /// </summary>
    internal static TreeNode AddTreeNode(TreeNode relativeNode, int relationship, string key, string text, int imageIndex, int selectedImageIndex) {
        if (relationship == TreeChild) {
            return relativeNode.Nodes.Add(key, text, imageIndex, selectedImageIndex);
        }
        TreeNodeCollection siblings;
        if (relativeNode.Parent == null) {
            siblings = relativeNode.TreeView.Nodes;
        } else {
            siblings = relativeNode.Parent.Nodes;
        }
        int index = 0;
        switch (relationship) {
        case TreeLast:
            index = siblings.Count;
            break;
        case TreeNext:
            index = siblings.IndexOf(relativeNode) + 1;
            break;
        case TreePrevious:
            index = siblings.IndexOf(relativeNode);
            break;
        }
        return siblings.Insert(index, key, text, imageIndex, selectedImageIndex);
    }

    /// <summary>
    /// The shorter overloads fill in empty text and an image index of -1 for omitted arguments.
    /// </summary>
    internal static TreeNode AddTreeNode(TreeNode relativeNode, int relationship, string key, string text, int imageIndex) {
        return AddTreeNode(relativeNode, relationship, key, text, imageIndex, -1);
    }

    internal static TreeNode AddTreeNode(TreeNode relativeNode, int relationship, string key, string text) {
        return AddTreeNode(relativeNode, relationship, key, text, -1, -1);
    }

    internal static TreeNode AddTreeNode(TreeNode relativeNode, int relationship, string key) {
        return AddTreeNode(relativeNode, relationship, key, "", -1, -1);
    }

    internal static TreeNode AddTreeNode(TreeNode relativeNode, int relationship) {
        return AddTreeNode(relativeNode, relationship, "", "", -1, -1);
    }

    internal static TreeNode AddTreeNode(ref TreeNodeCollection nodes, string relativeKey, int relationship, string key, string text, int imageIndex, int selectedImageIndex) {
        // Searches the whole tree, including nested children, for nodes named relativeKey and uses
        // the first match. It returns null without adding anything when no node has that key.
        TreeNode[] found = nodes.Find(relativeKey, true);
        if (found.Length == 0) {
            return null;
        }
        return AddTreeNode(found[0], relationship, key, text, imageIndex, selectedImageIndex);
    }

    internal static TreeNode AddTreeNode(ref TreeNodeCollection nodes, string relativeKey, int relationship, string key, string text, int imageIndex) {
        TreeNode[] found = nodes.Find(relativeKey, true);
        if (found.Length == 0) {
            return null;
        }
        return AddTreeNode(found[0], relationship, key, text, imageIndex, -1);
    }

    internal static TreeNode AddTreeNode(ref TreeNodeCollection nodes, string relativeKey, int relationship, string key, string text) {
        TreeNode[] found = nodes.Find(relativeKey, true);
        if (found.Length == 0) {
            return null;
        }
        return AddTreeNode(found[0], relationship, key, text, -1, -1);
    }

    internal static TreeNode AddTreeNode(ref TreeNodeCollection nodes, string relativeKey, int relationship, string key) {
        TreeNode[] found = nodes.Find(relativeKey, true);
        if (found.Length == 0) {
            return null;
        }
        return AddTreeNode(found[0], relationship, key, "", -1, -1);
    }

    internal static TreeNode AddTreeNode(ref TreeNodeCollection nodes, string relativeKey, int relationship) {
        TreeNode[] found = nodes.Find(relativeKey, true);
        if (found.Length == 0) {
            return null;
        }
        return AddTreeNode(found[0], relationship, "", "", -1, -1);
    }

    /// <summary>
    /// SubItems[0] holds the item's own text, so index 1 is the first extra column. When the index
    /// is at or past the end, blank sub-items are added as padding so the text lands at that index.
    /// With Count 1 and index 3, two blanks fill indices 1 and 2 and the text goes at 3. Otherwise
    /// the existing sub-item's text is replaced.
    /// </summary>
    internal static void SetSubItem(ListViewItem item, int subItemIndex, string subItemText) {
        int missing = subItemIndex - item.SubItems.Count;
        if (missing >= 0) {
            while (missing > 0) {
                missing = missing - 1;
                item.SubItems.Add("");
            }
            item.SubItems.Add(subItemText);
        } else {
            item.SubItems[subItemIndex].Text = subItemText;
        }
    }

    /// <summary>
    /// Rebuilds the argument line without element 0, the program path. Arguments are joined by
    /// single spaces, and any argument containing a space is wrapped in double quotes. Arguments "a
    /// b" and "c" give "a b" in quotes followed by a space and c.
    /// </summary>
    internal static string GetCommandLine() {
        string result = "";
        string[] arguments = Environment.GetCommandLineArgs();
        for (int i = 1; i < arguments.Length; i++) {
            if (i != 1) {
                result = string.Concat(result, " ");
            }
            bool quote = arguments[i].Contains(" ");
            if (quote) {
                result = string.Concat(result, "\"");
            }
            result = string.Concat(result, arguments[i]);
            if (quote) {
                result = string.Concat(result, "\"");
            }
        }
        return result;
    }
    /// <summary>
    /// The VB6 Printer object: its pages go to the default printer when EndDoc is called.
    /// </summary>
    internal static readonly Printer Printer = new Printer();

    /// <summary>
    /// Rounds to the nearest whole number, as CInt does: 41.6 gives 42, -41.1 gives -41 and "31"
    /// gives 31.
    /// </summary>
    internal static int Round(double value) {
        // Math.Round sends halves to the even number: 2.5 gives 2 and 3.5 gives 4.
        return (int)Math.Round(value);
    }

    internal static int Round(string text) {
        return Round(Convert.ToDouble(text));
    }

    /// <summary>
    /// Rounds down, as VB's Int: 2.7 gives 2 and -2.7 gives -3.
    /// </summary>
    internal static int Int(double value) {
        return (int)Math.Floor(value);
    }

    /// <summary>
    /// Formats a number with a Format pattern such as "#000" or "#0.0": 12 gives "012" and 12.34
    /// with "#000.000" gives "012.340".
    /// </summary>
    internal static string vbFormat(double number, string format) {
        // Uses .NET custom numeric format strings with the current culture, so the decimal
        // separator follows the user's regional settings.
        return number.ToString(format);
    }

    /// <summary>
    /// Font objects cannot be changed in place. The caller must assign the returned font back to
    /// the control, and the old font is not disposed.
    /// </summary>
    internal static Font SetFontName(Font font, string name) {
        return new Font(name, font.Size, font.Style, font.Unit, font.GdiCharSet);
    }

    internal static Font SetFontSize(Font font, float size) {
        return new Font(font.FontFamily, size, font.Style, font.Unit, font.GdiCharSet);
    }

    /// <summary>
    /// Sets or clears one style of the font, keeping the others.
    /// </summary>
    internal static Font SetFontStyle(Font font, FontStyle style, bool value) {
        // With a Bold and Italic font, clearing Bold gives Italic, and setting Bold on a Regular
        // font gives Bold.
        return new Font(font, value ? font.Style | style : font.Style & ~style);
    }

    /// <summary>
    /// Maps each control to the HDC obtained for it in GetHDC, so later calls reuse it instead of
    /// acquiring another.
    /// </summary>
    private static readonly System.Collections.Generic.Dictionary<Control, IntPtr> deviceContexts = new System.Collections.Generic.Dictionary<Control, IntPtr>();

    /// <summary>
    /// The device context of a Graphics of the control, for the gdi32 drawing functions. Each
    /// control keeps one until it is disposed, when it is released.
    /// </summary>
    internal static IntPtr GetHDC(Control target) {
        IntPtr hdc;
        if (!deviceContexts.TryGetValue(target, out hdc)) {
            // The Graphics stays alive inside the Disposed handler below, because it must outlive
            // the HDC it handed out.
            Graphics graphics = target.CreateGraphics();
            hdc = graphics.GetHdc();
            deviceContexts[target] = hdc;
            // When the control is disposed, its entry is removed and the HDC and Graphics are
            // released in that order. A later call for another control starts fresh.
            target.Disposed += (sender, e) => {
                deviceContexts.Remove(target);
                graphics.ReleaseHdc(hdc);
                graphics.Dispose();
            };
        }
        return hdc;
    }
}
