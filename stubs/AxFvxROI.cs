// Stand-in for the imaging library's region control: a modal dialog that shows the image as the
// display does and lets the user drag a rectangle over it.
using System;
using System.Drawing;
using System.Windows.Forms;
using FVDATASLib;
using FVXCOMIMAGELib;

namespace AxFVXCOMROILib
{
    public class AxFvxROI : FvxStubs.FvxControl
    {
        private readonly FvRectangle m_rect = new FvRectangle { xs = -1, ys = -1, xe = -1, ye = -1 };

        public bool UsePoint { get; set; }

        // 1 while the rectangle's corners are all 0 or more, else 0.
        public int CheckRectangle
        {
            get { return m_rect.xs >= 0 && m_rect.ys >= 0 && m_rect.xe >= 0 && m_rect.ye >= 0 ? 1 : 0; }
        }

        public void SetRectangle(FvRectangle r)
        {
            Copy(r, m_rect);
        }

        public void GetRectangle(FvRectangle r)
        {
            Copy(m_rect, r);
        }

        // ret is 1 after OK, 0 after Cancel or closing; only OK keeps the dragged rectangle.
        public void MakeROIDialog(object img, ref int ret)
        {
            using (RoiDialog dialog = new RoiDialog(((FvxImageData)img).ToBitmap(), m_rect))
            {
                ret = dialog.ShowDialog() == DialogResult.OK ? 1 : 0;
                if (ret == 1) Copy(dialog.View.Rect, m_rect);
            }
        }

        private static void Copy(FvRectangle from, FvRectangle to)
        {
            to.xs = from.xs;
            to.ys = from.ys;
            to.xe = from.xe;
            to.ye = from.ye;
        }

        private class RoiDialog : Form
        {
            public readonly RoiView View;

            public RoiDialog(Bitmap image, FvRectangle rect)
            {
                Text = "ROI";
                View = new RoiView(image, rect) { Location = new Point(8, 8) };
                Button ok = new Button { Text = "OK", DialogResult = DialogResult.OK, Location = new Point(8, View.Bottom + 8) };
                Button cancel = new Button { Text = "Cancel", DialogResult = DialogResult.Cancel, Location = new Point(ok.Right + 8, ok.Top) };
                Controls.AddRange(new Control[] { View, ok, cancel });
                AcceptButton = ok;
                CancelButton = cancel;
                ClientSize = new Size(Math.Max(View.Right, cancel.Right) + 8, ok.Bottom + 8);
                StartPosition = FormStartPosition.CenterParent;
            }
        }

        // The image with the rectangle drawn on it; a drag from (xs, ys) to (xe, ye) sets the
        // rectangle as dragged, in image coordinates, kept on the image.
        private class RoiView : Control
        {
            public readonly FvRectangle Rect = new FvRectangle();
            private readonly Bitmap m_image;
            private bool m_dragging;

            public RoiView(Bitmap image, FvRectangle rect)
            {
                SetStyle(ControlStyles.OptimizedDoubleBuffer | ControlStyles.AllPaintingInWmPaint | ControlStyles.UserPaint, true);
                m_image = image;
                Copy(rect, Rect);
                Size = image != null ? image.Size : new Size(320, 240);
                BackColor = Color.DimGray;
            }

            protected override void OnMouseDown(MouseEventArgs e)
            {
                base.OnMouseDown(e);
                m_dragging = true;
                Rect.xs = Rect.xe = Clamp(e.X, Width);
                Rect.ys = Rect.ye = Clamp(e.Y, Height);
                Invalidate();
            }

            protected override void OnMouseMove(MouseEventArgs e)
            {
                base.OnMouseMove(e);
                if (!m_dragging) return;
                Rect.xe = Clamp(e.X, Width);
                Rect.ye = Clamp(e.Y, Height);
                Invalidate();
            }

            protected override void OnMouseUp(MouseEventArgs e)
            {
                OnMouseMove(e);
                m_dragging = false;
            }

            protected override void OnPaint(PaintEventArgs e)
            {
                base.OnPaint(e);
                if (m_image != null) e.Graphics.DrawImageUnscaled(m_image, 0, 0);
                if (Rect.xs < 0 || Rect.ys < 0 || Rect.xe < 0 || Rect.ye < 0) return;
                e.Graphics.DrawRectangle(Pens.Lime, (float)Math.Min(Rect.xs, Rect.xe), (float)Math.Min(Rect.ys, Rect.ye),
                    (float)Math.Abs(Rect.xe - Rect.xs), (float)Math.Abs(Rect.ye - Rect.ys));
            }

            private static double Clamp(int v, int size)
            {
                return Math.Max(0, Math.Min(size - 1, v));
            }
        }
    }
}
