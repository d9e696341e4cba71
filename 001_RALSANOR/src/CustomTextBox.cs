using System;
using System.Drawing;
using System.Runtime.InteropServices;
using System.Windows.Forms;

public class CustomTextBox : TextBox
{
    private const int EM_SETRECT = 0xB3;
    private const int EM_SETRECTNP = 0xB4;
    private const int WM_PAINT = 0xF;

    [StructLayout(LayoutKind.Sequential)]
    private struct RECT
    {
        public int Left;
        public int Top;
        public int Right;
        public int Bottom;
    }

    [DllImport("user32.dll", CharSet = CharSet.Auto)]
    private static extern IntPtr SendMessage(IntPtr hWnd, int msg, int wParam, ref RECT lParam);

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
    /// After each WM_PAINT, the client rectangle is shrunk by 2 pixels per side. It is passed as a
    /// pointer to a RECT in lParam, without asking the control to redraw.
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
                RECT r = new RECT { Left = rect.Left, Top = rect.Top, Right = rect.Right, Bottom = rect.Bottom };
                SendMessage(this.Handle, EM_SETRECTNP, 0, ref r);
            }
        }
    }
}
