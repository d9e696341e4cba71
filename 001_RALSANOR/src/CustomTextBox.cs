using System;
using System.Drawing;
using System.Runtime.InteropServices;
using System.Windows.Forms;

public class CustomTextBox : TextBox
{
    private const int EM_SETRECT = 0xB3;
    private const int WM_PAINT = 0xF;

    [DllImport("user32.dll", CharSet = CharSet.Auto)]
    private static extern IntPtr SendMessage(IntPtr hWnd, int msg, int wParam, int lParam);

    public CustomTextBox()
    {
        // The box is single-line with AutoSize off, so the fixed 40-pixel height and 14-point font
        // take effect.
        TextAlign = HorizontalAlignment.Center;
        this.Multiline = false;
        this.AutoSize = false;
        this.Height = 40;  // Adjust the height as needed
        this.Font = new Font(this.Font.FontFamily, 14);  // Adjust the font size as needed
    }

    /// <summary>
    /// After each WM_PAINT, the client rectangle is shrunk by 2 pixels per side. Left goes in the
    /// low 16 bits of lParam and Top in the high 16 bits, so Left 2 and Top 2 give 0x00020002.
    /// </summary>
    protected override void WndProc(ref Message m)
    {
        base.WndProc(ref m);

        if (m.Msg == WM_PAINT)
        {
            using (Graphics g = Graphics.FromHwnd(this.Handle))
            {
                Rectangle rect = this.ClientRectangle;
                rect.Inflate(-2, -2);
                SendMessage(this.Handle, EM_SETRECT, 0, rect.Left | (rect.Top << 16));
            }
        }
    }
}
