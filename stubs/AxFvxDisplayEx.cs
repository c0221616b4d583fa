// Stand-in for the imaging library's display control: no renderer is rebuilt. It shows the last
// image drawn at 1:1 from the top-left corner and, over it, the shapes and texts drawn on its
// overlay layers, each in the pen or font colour that was set when it was drawn.
using System;
using System.Collections.Generic;
using System.Drawing;
using System.Drawing.Drawing2D;
using System.Windows.Forms;
using FVDATASLib;
using FVXCOMIMAGELib;

namespace AxFVXCOMDISPLAYEXLib
{
    public class AxFvxDisplayEx : FvxStubs.FvxControl
    {
        private readonly List<KeyValuePair<int, Action<Graphics>>> m_overlay = new List<KeyValuePair<int, Action<Graphics>>>();
        private Bitmap m_image;

        public AxFvxDisplayEx()
        {
            SetStyle(ControlStyles.OptimizedDoubleBuffer | ControlStyles.AllPaintingInWmPaint | ControlStyles.UserPaint, true);
            Visible = true;
            BackColor = Color.DimGray;
            PenColor = Color.Blue;
            FontColor = Color.Red;
        }

        public Color PenColor { get; set; }

        public Color FontColor { get; set; }

        public void CreateDisplay()
        {
            Invalidate();
        }

        public void DrawImage(object img)
        {
            if (m_image != null) m_image.Dispose();
            m_image = ((FvxImageData)img).ToBitmap();
            Invalidate();
        }

        public void DrawData(int layer, object data)
        {
            if (data is FvBlobResultGroup)
            {
                foreach (FvBlobResult r in ((FvBlobResultGroup)data).Results) DrawData(layer, r);
                return;
            }
            Pen pen = new Pen(PenColor);
            PointF[] points = null;
            bool closed = true;
            if (data is FvRectangle)
            {
                FvRectangle r = (FvRectangle)data;
                points = Corners(r.xs, r.ys, r.xe, r.ys, r.xe, r.ye, r.xs, r.ye);
            }
            else if (data is FvBlobResult)
            {
                FvBlobResult r = (FvBlobResult)data;
                points = Corners(r.bounding_top_x, r.bounding_top_y, r.bounding_right_x, r.bounding_right_y,
                    r.bounding_bottom_x, r.bounding_bottom_y, r.bounding_left_x, r.bounding_left_y);
            }
            else if (data is FvPointGroup)
            {
                List<PointF> list = new List<PointF>();
                foreach (FvPoint p in ((FvPointGroup)data).Points) list.Add(new PointF((float)p.x, (float)p.y));
                points = list.ToArray();
                closed = false;
            }
            else if (data is FvLine)
            {
                points = Clip((FvLine)data);
                closed = false;
            }
            else if (data is FvEllipse)
            {
                FvEllipse d = (FvEllipse)data;
                FvEllipse e = new FvEllipse { x = d.x, y = d.y, axis_x = d.axis_x, axis_y = d.axis_y, angle = d.angle };
                Add(layer, g =>
                {
                    GraphicsState state = g.Save();
                    g.TranslateTransform((float)e.x, (float)e.y);
                    g.RotateTransform((float)e.angle);
                    g.DrawEllipse(pen, (float)(-e.axis_x / 2), (float)(-e.axis_y / 2), (float)e.axis_x, (float)e.axis_y);
                    g.Restore(state);
                });
                return;
            }
            if (points == null || points.Length == 0) return;
            if (points.Length == 1) Add(layer, g => g.FillRectangle(pen.Brush, points[0].X, points[0].Y, 1, 1));
            else if (closed) Add(layer, g => g.DrawPolygon(pen, points));
            else Add(layer, g => g.DrawLines(pen, points));
        }

        public void DrawText(int layer, FvPoint point, string text)
        {
            Brush brush = new SolidBrush(FontColor);
            PointF at = new PointF((float)point.x, (float)point.y);
            Add(layer, g => g.DrawString(text, Font, brush, at));
        }

        // Removes the drawings of one layer, or with -1 of all layers.
        public void ClearOverlay(int layer = -1)
        {
            m_overlay.RemoveAll(item => layer == -1 || item.Key == layer);
            Invalidate();
        }

        protected override void OnPaint(PaintEventArgs e)
        {
            base.OnPaint(e);
            if (m_image != null) e.Graphics.DrawImageUnscaled(m_image, 0, 0);
            foreach (KeyValuePair<int, Action<Graphics>> item in m_overlay) item.Value(e.Graphics);
        }

        private void Add(int layer, Action<Graphics> draw)
        {
            m_overlay.Add(new KeyValuePair<int, Action<Graphics>>(layer, draw));
            Invalidate();
        }

        private static PointF[] Corners(params double[] xy)
        {
            PointF[] points = new PointF[xy.Length / 2];
            for (int i = 0; i < points.Length; i++) points[i] = new PointF((float)xy[2 * i], (float)xy[2 * i + 1]);
            return points;
        }

        // The part of the line that lies on the image (or, with no image, on the control).
        private PointF[] Clip(FvLine line)
        {
            double w = m_image != null ? m_image.Width - 1 : Width - 1;
            double h = m_image != null ? m_image.Height - 1 : Height - 1;
            List<PointF> hits = new List<PointF>();
            if (Math.Abs(line.b) > 1e-12)
            {
                foreach (double x in new[] { 0, w })
                {
                    double y = -(line.a * x + line.c) / line.b;
                    if (y >= 0 && y <= h) hits.Add(new PointF((float)x, (float)y));
                }
            }
            if (Math.Abs(line.a) > 1e-12)
            {
                foreach (double y in new[] { 0, h })
                {
                    double x = -(line.b * y + line.c) / line.a;
                    if (x >= 0 && x <= w) hits.Add(new PointF((float)x, (float)y));
                }
            }
            return hits.Count >= 2 ? new[] { hits[0], hits[hits.Count - 1] } : null;
        }
    }
}
