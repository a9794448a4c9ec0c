using System;
using System.Collections.Generic;
using System.Drawing;
using System.Drawing.Drawing2D;
using System.Drawing.Printing;

/// <summary>
/// The VB6 Printer object. Positions and sizes are in twips (1440 an inch, 20 a point); what is
/// drawn is kept page by page, in points, and EndDoc sends the pages as one document to the default
/// printer.
/// DrawStyle, DrawWidth, FillColor and FillStyle work as in the drawing helpers of VBtoConverter:
/// DrawWidth counts pixels of 15 twips.
/// </summary>
internal class Printer {
    private const float TwipsPerPoint = 20f;
    private const float TwipsPerPixel = 15f;

    private List<List<Action<Graphics>>> pages = new List<List<Action<Graphics>>> { new List<Action<Graphics>>() };

    internal float CurrentX;
    internal float CurrentY;
    internal string FontName = "Arial";
    internal float FontSize = 10;
    internal bool FontBold;
    internal bool FontItalic;
    internal int DrawStyle;
    internal int DrawWidth = 1;
    internal int FillStyle = 1;
    internal Color FillColor = Color.Black;

    internal int Page {
        get { return pages.Count; }
    }

    private Font CurrentFont() {
        return new Font(FontName, FontSize, (FontBold ? FontStyle.Bold : FontStyle.Regular) | (FontItalic ? FontStyle.Italic : FontStyle.Regular), GraphicsUnit.Point);
    }

    /// <summary>
    /// Keeps a drawing of the current page; it runs on the printer's Graphics, measured in points.
    /// </summary>
    private void Draw(Action<Graphics> drawing) {
        pages[pages.Count - 1].Add(drawing);
    }

    /// <summary>
    /// A pen of the current DrawStyle and DrawWidth, or null for DrawStyle 5, which draws nothing.
    /// </summary>
    private Pen CurrentPen(Color color) {
        if (DrawStyle == 5) {
            return null;
        }
        Pen pen = new Pen(color, DrawWidth * TwipsPerPixel / TwipsPerPoint);
        pen.DashStyle = (DashStyle)DrawStyle;
        return pen;
    }

    /// <summary>
    /// The brush of the current FillStyle: 0 solid, 1 none, others a hatch.
    /// </summary>
    private Brush CurrentBrush() {
        if (FillStyle == 1) {
            return null;
        }
        if (FillStyle == 0) {
            return new SolidBrush(FillColor);
        }
        return new HatchBrush((HatchStyle)FillStyle, FillColor);
    }

    /// <summary>
    /// Writes the text at the current position, then moves to the start of the next line.
    /// </summary>
    internal void Print(string text) {
        Font font = CurrentFont();
        PointF at = new PointF(CurrentX / TwipsPerPoint, CurrentY / TwipsPerPoint);
        Draw(g => g.DrawString(text, font, Brushes.Black, at));
        CurrentX = 0;
        CurrentY += font.FontFamily.GetLineSpacing(font.Style) * font.SizeInPoints / font.FontFamily.GetEmHeight(font.Style) * TwipsPerPoint;
    }

    internal void Line(float x1, float y1, float x2, float y2, Color color) {
        Pen pen = CurrentPen(color);
        if (pen != null) {
            Draw(g => g.DrawLine(pen, x1 / TwipsPerPoint, y1 / TwipsPerPoint, x2 / TwipsPerPoint, y2 / TwipsPerPoint));
        }
        CurrentX = x2;
        CurrentY = y2;
    }

    internal void LineTo(float x, float y, Color color) {
        Line(CurrentX, CurrentY, x, y, color);
    }

    internal void LineTo(double x, double y) {
        LineTo((float)x, (float)y, Color.Black);
    }

    internal void Rectangle(float x1, float y1, float x2, float y2, Color color) {
        Brush brush = CurrentBrush();
        Pen pen = CurrentPen(color);
        RectangleF box = RectangleF.FromLTRB(Math.Min(x1, x2) / TwipsPerPoint, Math.Min(y1, y2) / TwipsPerPoint, Math.Max(x1, x2) / TwipsPerPoint, Math.Max(y1, y2) / TwipsPerPoint);
        if (brush != null) {
            Draw(g => g.FillRectangle(brush, box));
        }
        if (pen != null) {
            Draw(g => g.DrawRectangle(pen, box.X, box.Y, box.Width, box.Height));
        }
        CurrentX = x2;
        CurrentY = y2;
    }

    internal void Circle(float x, float y, double radius, Color color) {
        Brush brush = CurrentBrush();
        Pen pen = CurrentPen(color);
        RectangleF box = Square(x, y, radius);
        if (brush != null) {
            Draw(g => g.FillEllipse(brush, box));
        }
        if (pen != null) {
            Draw(g => g.DrawEllipse(pen, box));
        }
    }

    /// <summary>
    /// Angles in radians run counter-clockwise from the right, as in VB6; GDI+ measures them
    /// clockwise.
    /// </summary>
    internal void Arc(float x, float y, double radius, double startRadians, double endRadians, Color color) {
        Pen pen = CurrentPen(color);
        RectangleF box = Square(x, y, radius);
        float start = (float)(startRadians / Math.PI * 180d);
        float sweep = (float)(endRadians / Math.PI * 180d) - start;
        if (pen != null && radius > 0) {
            Draw(g => g.DrawArc(pen, box, -start, -sweep));
        }
    }

    internal void PSet(float x, float y, Color color) {
        Draw(g => g.FillRectangle(new SolidBrush(color), x / TwipsPerPoint, y / TwipsPerPoint, TwipsPerPixel / TwipsPerPoint, TwipsPerPixel / TwipsPerPoint));
        CurrentX = x;
        CurrentY = y;
    }

    /// <summary>
    /// The square around a circle, in points.
    /// </summary>
    private static RectangleF Square(float x, float y, double radius) {
        float r = (float)radius;
        return new RectangleF((x - r) / TwipsPerPoint, (y - r) / TwipsPerPoint, 2 * r / TwipsPerPoint, 2 * r / TwipsPerPoint);
    }

    internal void NewPage() {
        pages.Add(new List<Action<Graphics>>());
        CurrentX = 0;
        CurrentY = 0;
    }

    /// <summary>
    /// Prints the pages as one document on the default printer and starts a new document.
    /// </summary>
    internal void EndDoc() {
        List<List<Action<Graphics>>> printing = pages;
        int next = 0;
        using (PrintDocument document = new PrintDocument()) {
            document.DocumentName = "Printer";
            document.PrintController = new StandardPrintController();
            document.PrintPage += (sender, e) => {
                e.Graphics.PageUnit = GraphicsUnit.Point;
                foreach (Action<Graphics> drawing in printing[next]) {
                    drawing(e.Graphics);
                }
                next++;
                e.HasMorePages = next < printing.Count;
            };
            document.Print();
        }
        pages = new List<List<Action<Graphics>>> { new List<Action<Graphics>>() };
        CurrentX = 0;
        CurrentY = 0;
    }
}
