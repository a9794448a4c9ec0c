/*
 * This is the form logic behind the designer controls. It reads and sets the form's caption,
 * position, size and window state, moves a button inside a fixed box, and writes a value into each
 * control in the frame, reads it back and lists any mismatch. Load arms flFirst, so the first
 * Activated fills the four boxes once. Many handlers mix this with InstancePtr. If this form was
 * created directly rather than through InstancePtr, InstancePtr can be a separate form, and those
 * lines then read or change that other form.
 */
using System;
using System.Windows.Forms;

namespace AlroVik
{
    public partial class frmTestFormProperty
    {
        /// <summary>
        /// This is true from Load until the first Activated. It stops later activations, such as
        /// returning from a message box, from overwriting values typed into the boxes.
        /// </summary>
        private bool flFirst;
        /// <summary>
        /// The bounds are captured on the first CmdMoveMe click and are reset only by Load, so
        /// later clicks keep the first box.
        /// </summary>
        private bool isBounds;
        private int boundL;
        private int boundT;
        private int boundR;
        private int boundB;

        private void frmTestFormProperty_Load(Object eventSender, EventArgs eventArgs)
        {
            flFirst = true;
            isBounds = false;
        }

        private void frmTestFormProperty_Activated(Object eventSender, EventArgs eventArgs)
        {
            if (flFirst)
            {
                flFirst = false;
                GetLTWH();
            }
        }

        // Get Caption
        private void CmdGetCaption_Click(Object eventSender, EventArgs eventArgs)
        {
            string s = "";

            // Each of the five message lines is the caption of either this form or InstancePtr, so
            // the lines differ only when the two are different forms.
            s = Text;
            s = s + "\r\n" + Text;
            s = s + "\r\n" + frmTestFormProperty.InstancePtr.Text;

            s = s + "\r\n" + this.Text;
            s = s + "\r\n" + frmTestFormProperty.InstancePtr.Text;

            MessageBox.Show(s, "Caption:", MessageBoxButtons.OK, MessageBoxIcon.Asterisk);
        }

        // Set Caption
        private void CmdSetCaption_Click(Object eventSender, EventArgs eventArgs)
        {
            // The same text is assigned several times; only the InstancePtr lines can reach a
            // different form.
            Text = TextNewCaption.Text;
            Text = TextNewCaption.Text;
            frmTestFormProperty.InstancePtr.Text = TextNewCaption.Text;

            this.Text = TextNewCaption.Text;
            frmTestFormProperty.InstancePtr.Text = TextNewCaption.Text;
        }

        // Get Left,Top,Width,Height
        private void GetLTWH()
        {
            // Conversion.Str reserves a leading space for the sign of a non-negative number, so
            // 120 shows as " 120"; the boxes are right-aligned. Width and the final Height come
            // from InstancePtr, and the second TextH assignment replaces the first.
            TextL.Text = Microsoft.VisualBasic.Conversion.Str(Left);
            TextT.Text = Microsoft.VisualBasic.Conversion.Str(Top);
            TextW.Text = Microsoft.VisualBasic.Conversion.Str(frmTestFormProperty.InstancePtr.Width);
            TextH.Text = Microsoft.VisualBasic.Conversion.Str(Height);
            TextH.Text = Microsoft.VisualBasic.Conversion.Str(frmTestFormProperty.InstancePtr.Height);
        }

        private void CmdGetLTWH_Click(Object eventSender, EventArgs eventArgs)
        {
            GetLTWH();
        }

        // Set Left,Top,Width,Height
        private void SetLTWH()
        {
            // double.Parse throws on empty or non-numeric text, so such text gets a prompt and
            // nothing changes; Convert.ToInt32 rounds halves to even, so 10.5 becomes 10 and 11.5
            // becomes 12.
            if (!Microsoft.VisualBasic.Information.IsNumeric(TextL.Text) || !Microsoft.VisualBasic.Information.IsNumeric(TextT.Text)
                || !Microsoft.VisualBasic.Information.IsNumeric(frmTestFormProperty.InstancePtr.TextW.Text) || !Microsoft.VisualBasic.Information.IsNumeric(frmTestFormProperty.InstancePtr.TextH.Text))
            {
                MessageBox.Show("Please, input only numbers");
                return;
            }
            Left = Convert.ToInt32(double.Parse(TextL.Text));
            Top = Convert.ToInt32(double.Parse(TextT.Text));

            Top = Convert.ToInt32(double.Parse(TextT.Text));

            // Convert.ToInt16 throws OverflowException outside -32768..32767, so a width of 40000
            // fails here after Left and Top were already set.
            frmTestFormProperty.InstancePtr.Width = (int)Convert.ToInt16(double.Parse(frmTestFormProperty.InstancePtr.TextW.Text));
            Height = (int)Convert.ToInt16(double.Parse(frmTestFormProperty.InstancePtr.TextH.Text));
        }

        private void CmdSetLTWH_Click(Object eventSender, EventArgs eventArgs)
        {
            SetLTWH();
        }

        // Set WindowState
        private void CmdSetWindowState_Click(Object eventSender, EventArgs eventArgs)
        {
            // Refresh repaints immediately between changes; whatever the intermediate states, this
            // form ends in Normal.
            WindowState = FormWindowState.Maximized;
            Refresh();

            frmTestFormProperty.InstancePtr.WindowState = FormWindowState.Normal;
            Refresh();

            frmTestFormProperty.InstancePtr.WindowState = FormWindowState.Minimized;

            WindowState = FormWindowState.Normal;

            WindowState = FormWindowState.Normal;
        }

        // Move button
        private void CmdMoveMe_Click(Object eventSender, EventArgs eventArgs)
        {
            // With the designer's 163x25 button at (16,235), boundR is 16+326=342 and boundB is
            // 235+50=285.
            if (!isBounds)
            {
                isBounds = true;
                boundL = CmdMoveMe.Left;
                boundT = CmdMoveMe.Top;
                boundR = boundL + 2 * CmdMoveMe.Width;
                boundB = boundT + 2 * CmdMoveMe.Height;
            }

            // Convert.ToInt32 rounds, so Left goes 16, 57, 98, ... 303, 344; 344 exceeds 342 and
            // resets to 16. Top steps by 8.33 (243, 251, ... 291) and resets to 235 independently.
            CmdMoveMe.Left = Convert.ToInt32(CmdMoveMe.Left + CmdMoveMe.Width / 4.0);
            CmdMoveMe.Top = Convert.ToInt32(CmdMoveMe.Top + CmdMoveMe.Height / 3.0);

            if (CmdMoveMe.Left > boundR)
            {
                CmdMoveMe.Left = boundL;
            }
            if (CmdMoveMe.Top > boundB)
            {
                CmdMoveMe.Top = boundT;
            }
        }

        // Test Default Property
        private void dpCommand_Click(Object eventSender, EventArgs eventArgs)
        {
            TestDefaultProperty();
        }

        // Default property test
        private void TestDefaultProperty()
        {
            // Each control gets a value and is read back; the name of each control whose readback
            // differs is appended to sErr. The integer 2 lies within every range set in the
            // designer (slider 0-10, scroll 0-7, progress 0-10); a value outside Minimum..Maximum
            // would throw ArgumentOutOfRangeException instead of being listed.
            string newString;
            bool newBoolean;
            int newInteger;
            string sErr;

            newString = "newString";
            newBoolean = true;
            newInteger = 2;

            // variable err
            sErr = "";

            // Frame's default property - Text
            FrameDefaultProperties.Text = newString;
            if (FrameDefaultProperties.Text != newString)
            {
                sErr = sErr + "Frame\r\n";
            }

            // Label's default property - Caption
            dpLabel.Text = newString;
            if (dpLabel.Text != newString)
            {
                sErr = sErr + "Label.Caption\r\n";
            }

            // TextBox's default property - Text
            dpText.Text = newString;
            if (dpText.Text != newString)
            {
                sErr = sErr + "TextBox.Text\r\n";
            }

            // ComboBox's default property - Text
            dpCombo.Text = newString;
            if (dpCombo.Text != newString)
            {
                sErr = sErr + "ComboBox.Text\r\n";
            }

            // Timer's default property - Enabled
            dpTimer.Enabled = newBoolean;
            // Enabling dpTimer starts it with its 1 ms interval, and it keeps running after this
            // test.
            if (dpTimer.Enabled != newBoolean)
            {
                sErr = sErr + "Timer.Enabled\r\n";
            }

            // OptionButton's default property - Value
            dpOption.Checked = newBoolean;
            if (dpOption.Checked != newBoolean)
            {
                sErr = sErr + "OptionButton.Value\r\n";
            }

            // CheckBox's default property - Value
            dpCheck.Checked = false;
            // Setting false first makes the true assignment a real change even if the box was
            // already checked.
            dpCheck.Checked = true;
            if ((dpCheck.Checked) != true)
            {
                sErr = sErr + "CheckBox.Value\r\n";
            }

            // Slider's default property - Value
            dpSlider.Value = newInteger;
            if (dpSlider.Value != newInteger)
            {
                sErr = sErr + "Slider.Value\r\n";
            }

            // Hscroll's default property - Value
            HScroll1.Value = newInteger;
            if (HScroll1.Value != newInteger)
            {
                sErr = sErr + "HScrollBar.Value\r\n";
            }

            // ProgressBar's default property - Value
            dpProgressBar.Value = newInteger;
            if (dpProgressBar.Value != newInteger)
            {
                sErr = sErr + "ProgressBar.Value\r\n";
            }

            // An empty sErr means every readback matched.
            if (sErr == "")
            {
                MessageBox.Show("All Ok");
            }
            else
            {
                MessageBox.Show(sErr, "Errors:", MessageBoxButtons.OK, MessageBoxIcon.Hand);
            }
        }
    }
}
