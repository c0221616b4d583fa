// Stand-in for the imaging library's blob analysis control (AxFVXCOMBLOBLib, FVXCOMBLOBLib):
// labels the binary image inside the inspect area, builds the region tree and measures regions.
using System;
using System.Collections.Generic;
using System.Linq;
using FvxStubs;
using FVDATASLib;
using FVXCOMIMAGELib;

namespace FVXCOMBLOBLib
{
    public enum COLOR_TYPE
    {
        COLOR_TYPE_BLACK = 0,
        COLOR_TYPE_WHITE = 1
    }

    // The labeling orders 0 to 7: see AxFvxBlob.Execute.
    public enum ARRANGE_TYPE
    {
    }

    public enum WINDOW_TOUCH_TYPE
    {
        WINDOW_TOUCH_NOTUSE = 0,
        WINDOW_TOUCH_OFF = 0,
        WINDOW_TOUCH_USE = 1,
        WINDOW_TOUCH_ON = 1
    }

    public enum BLOB_VECTOR_TYPE
    {
        BLOB_VECTOR_PERIPHRY = 0
    }
}

namespace AxFVXCOMBLOBLib
{
    using FVXCOMBLOBLib;

    public class AxFvxBlob : FvxControl
    {
        public const int ErrNoImage = 3001;
        public const int ErrParameter = 3005;

        private static readonly int[] Dx8 = { 1, 1, 0, -1, -1, -1, 0, 1 }, Dy8 = { 0, 1, 1, 1, 0, -1, -1, -1 };
        private static readonly int[] Dx4 = { 1, 0, -1, 0 }, Dy4 = { 0, 1, 0, -1 };

        private readonly FvRectangle m_inspect = new FvRectangle { xs = -1, ys = -1, xe = -1, ye = -1 };
        private readonly List<BlobRegion> m_regions = new List<BlobRegion>();
        private readonly Dictionary<int, List<int>> m_children = new Dictionary<int, List<int>>();
        private List<int> m_results = new List<int>();
        private int[] m_labels = new int[0];
        private int m_x0, m_y0, m_w, m_h, m_measured;
        private double m_cos = 1, m_sin;

        public int MinSize { get; set; }
        public int MaxSize { get; set; }
        public double angle { get; set; }
        public COLOR_TYPE Color { get; set; }
        public ARRANGE_TYPE Arrange { get; set; }
        public WINDOW_TOUCH_TYPE WindowTouch { get; set; }

        // All corners -1: the whole image; else xs <= x <= xe and ys <= y <= ye, clipped to it.
        public void SetInspectArea(FvRectangle r)
        {
            m_inspect.xs = r.xs;
            m_inspect.ys = r.ys;
            m_inspect.xe = r.xe;
            m_inspect.ye = r.ye;
        }

        // Labels every region of both colours (the measured one 8-connected, the other 4-connected)
        // in raster order; the results are the measured colour's regions within the area limits
        // (and off the area's edge unless WindowTouch is on), ordered by where the scan that
        // Arrange names first meets them: 0-3 by rows (down or up, then left-right or right-left),
        // 4-7 by columns (right or left, then down or up).
        public void Execute(object img, ref int count)
        {
            FvxImageData image = img as FvxImageData;
            if (image == null || image.Pixels.Length == 0) throw Fail(ErrNoImage, "Execute: no image");
            int arrange = (int)Arrange;
            if (MinSize < 0 || MaxSize < MinSize || (int)Color < 0 || (int)Color > 1 || arrange < 0 || arrange > 7
                || (int)WindowTouch < 0 || (int)WindowTouch > 1)
                throw Fail(ErrParameter, "Execute: parameter out of range");
            bool whole = m_inspect.xs == -1 && m_inspect.ys == -1 && m_inspect.xe == -1 && m_inspect.ye == -1;
            m_x0 = whole ? 0 : Math.Max(0, (int)Math.Ceiling(m_inspect.xs));
            m_y0 = whole ? 0 : Math.Max(0, (int)Math.Ceiling(m_inspect.ys));
            m_w = Math.Max(0, (whole ? image.Width - 1 : Math.Min(image.Width - 1, (int)Math.Floor(m_inspect.xe))) - m_x0 + 1);
            m_h = Math.Max(0, (whole ? image.Height - 1 : Math.Min(image.Height - 1, (int)Math.Floor(m_inspect.ye))) - m_y0 + 1);
            if (m_w == 0 || m_h == 0) m_w = m_h = 0;
            m_measured = (int)Color;
            m_labels = Enumerable.Repeat(-1, m_w * m_h).ToArray();
            m_regions.Clear();
            m_children.Clear();
            // The bounding rectangles are measured and turned back with the angle of this Execute.
            m_cos = Math.Cos(angle * Math.PI / 180);
            m_sin = Math.Sin(angle * Math.PI / 180);
            int[] stack = new int[m_w * m_h];
            for (int start = 0; start < m_labels.Length; start++)
            {
                if (m_labels[start] >= 0) continue;
                BlobRegion r = new BlobRegion { Id = m_regions.Count, Color = PixelColor(image, start), FirstX = start % m_w, FirstY = start / m_w };
                m_regions.Add(r);
                int conn = r.Color == m_measured ? 8 : 4, top = 0;
                m_labels[start] = r.Id;
                stack[top++] = start;
                while (top > 0)
                {
                    int p = stack[--top], x = p % m_w, y = p / m_w;
                    r.Add(x + m_x0, y + m_y0, m_cos, m_sin, ScanKey(arrange, x, y));
                    if (x == 0 || y == 0 || x == m_w - 1 || y == m_h - 1) r.Edge = true;
                    for (int d = 0; d < 8; d += 8 / conn)
                    {
                        int nx = x + Dx8[d], ny = y + Dy8[d], q = ny * m_w + nx;
                        if (nx < 0 || ny < 0 || nx >= m_w || ny >= m_h || m_labels[q] >= 0 || PixelColor(image, q) != r.Color) continue;
                        m_labels[q] = r.Id;
                        stack[top++] = q;
                    }
                }
            }
            // The pixel above a region's first pixel lies outside it, in the region that encloses it.
            foreach (BlobRegion r in m_regions)
            {
                r.Parent = r.Edge ? -1 : m_labels[(r.FirstY - 1) * m_w + r.FirstX];
                Children(r.Parent).Add(r.Id);
            }
            for (int id = m_regions.Count - 1; id >= 0; id--)
                if (m_regions[id].Parent >= 0) m_regions[m_regions[id].Parent].TotalArea += m_regions[id].TotalArea;
            m_results = m_regions.Where(r => r.Color == m_measured && r.Area >= MinSize && r.Area <= MaxSize
                    && (WindowTouch == WINDOW_TOUCH_TYPE.WINDOW_TOUCH_USE || !r.Edge))
                .OrderBy(r => r.Key).Select(r => r.Id).ToList();
            count = m_results.Count;
            Ok();
        }

        public void GetResult(int index, FvBlobResult result)
        {
            Fill(ResultId(index, m_results.Count - 1), result);
        }

        // Fills the group with every result from index on.
        public void GetResult(int index, FvBlobResultGroup group)
        {
            ResultId(index, m_results.Count);
            group.Results.Clear();
            for (int i = index; i < m_results.Count; i++)
            {
                FvBlobResult r = new FvBlobResult();
                Fill(m_results[i], r);
                group.Results.Add(r);
            }
        }

        public int GetResultArea(int index)
        {
            return m_regions[ResultId(index, m_results.Count - 1)].Area;
        }

        public int GetBlobNo(int index)
        {
            return ResultId(index, m_results.Count - 1);
        }

        public void GetResultFromBlobNo(int blobNo, FvBlobResult result)
        {
            Fill(BlobNo(blobNo), result);
        }

        public int GetParentFromBlobNo(int blobNo)
        {
            return m_regions[BlobNo(blobNo)].Parent;
        }

        public int GetChildFromBlobNo(int blobNo)
        {
            List<int> children = Children(BlobNo(blobNo));
            return children.Count > 0 ? children[0] : -1;
        }

        // The next region with the same parent, in blob-number order.
        public int GetSiblingFromBlobNo(int blobNo)
        {
            List<int> siblings = Children(m_regions[BlobNo(blobNo)].Parent);
            int next = siblings.IndexOf(blobNo) + 1;
            return next < siblings.Count ? siblings[next] : -1;
        }

        public void GetResultPeriphryFromBlobNo(object img, int blobNo, FvPointGroup points, BLOB_VECTOR_TYPE type)
        {
            double perim;
            List<FvPoint> contour = Trace(BlobNo(blobNo), out perim);
            points.Points.Clear();
            points.Points.AddRange(contour);
        }

        // Paints the region and everything that it encloses in the colour, in img.
        public void BlobPaintFromBlobNo(object img, int blobNo, COLOR_TYPE color)
        {
            FvxImageData image = (FvxImageData)img;
            int root = BlobNo(blobNo);
            bool[] inside = new bool[m_regions.Count];
            foreach (BlobRegion r in m_regions)
                inside[r.Id] = r.Id == root || (r.Parent >= 0 && inside[r.Parent]);
            for (int p = 0; p < m_labels.Length; p++)
            {
                int x = p % m_w + m_x0, y = p / m_w + m_y0;
                if (inside[m_labels[p]] && x < image.Width && y < image.Height)
                    image.Pixels[y * image.Width + x] = color == COLOR_TYPE.COLOR_TYPE_WHITE ? (byte)255 : (byte)0;
            }
        }

        private int ResultId(int index, int max)
        {
            if (index < 0 || index > max) throw Fail(ErrParameter, "index out of range: " + index);
            Ok();
            return index < m_results.Count ? m_results[index] : -1;
        }

        private int BlobNo(int blobNo)
        {
            if (blobNo < 0 || blobNo >= m_regions.Count) throw Fail(ErrParameter, "blob number out of range: " + blobNo);
            Ok();
            return blobNo;
        }

        private List<int> Children(int parent)
        {
            List<int> list;
            if (!m_children.TryGetValue(parent, out list)) m_children[parent] = list = new List<int>();
            return list;
        }

        private int PixelColor(FvxImageData image, int p)
        {
            return image.Pixels[(p / m_w + m_y0) * image.Width + p % m_w + m_x0] != 0 ? 1 : 0;
        }

        private long ScanKey(int arrange, int x, int y)
        {
            long rx = (arrange & 1) == 0 ? x : m_w - 1 - x, ry = (arrange & 2) == 0 ? y : m_h - 1 - y;
            long cx = arrange < 6 ? x : m_w - 1 - x, cy = (arrange & 1) == 0 ? y : m_h - 1 - y;
            return arrange < 4 ? ry * m_w + rx : cx * m_h + cy;
        }

        private void Fill(int id, FvBlobResult result)
        {
            BlobRegion r = m_regions[id];
            double cx = r.SumX / r.Area, cy = r.SumY / r.Area;
            double mxx = r.SumXX / r.Area - cx * cx, myy = r.SumYY / r.Area - cy * cy, mxy = r.SumXY / r.Area - cx * cy;
            double mean = (mxx + myy) / 2, spread = Math.Sqrt((mxx - myy) * (mxx - myy) / 4 + mxy * mxy);
            double cos = m_cos, sin = m_sin;
            result.blob_no = id;
            result.color = r.Color;
            result.area = r.Area;
            result.total_area = r.TotalArea;
            result.hole_num = Children(id).Count;
            result.sibling_num = Children(r.Parent).Count - 1;
            result.center_x = cx;
            result.center_y = cy;
            result.x_min = r.MinX;
            result.x_max = r.MaxX;
            result.y_min = r.MinY;
            result.y_max = r.MaxY;
            Trace(id, out result.perim);
            result.ellipse_long = 4 * Math.Sqrt(Math.Max(0, mean + spread));
            result.ellipse_short = 4 * Math.Sqrt(Math.Max(0, mean - spread));
            result.ellipse_angle = Math.Atan2(2 * mxy, mxx - myy) * 90 / Math.PI;
            result.bounding_top_x = r.MinU * cos - r.MinV * sin;
            result.bounding_top_y = r.MinU * sin + r.MinV * cos;
            result.bounding_right_x = r.MaxU * cos - r.MinV * sin;
            result.bounding_right_y = r.MaxU * sin + r.MinV * cos;
            result.bounding_left_x = r.MinU * cos - r.MaxV * sin;
            result.bounding_left_y = r.MinU * sin + r.MaxV * cos;
            result.bounding_bottom_x = r.MaxU * cos - r.MaxV * sin;
            result.bounding_bottom_y = r.MaxU * sin + r.MaxV * cos;
            Distances(cx, cy, Children(id), out result.hole_dist_ave, out result.hole_dist_min, out result.hole_dist_max);
            Distances(cx, cy, Children(r.Parent).Where(s => s != id), out result.sdist_ave, out result.sdist_min, out result.sdist_max);
        }

        private void Distances(double cx, double cy, IEnumerable<int> ids, out double ave, out double min, out double max)
        {
            List<double> d = ids.Select(i => Math.Sqrt(Math.Pow(m_regions[i].SumX / m_regions[i].Area - cx, 2)
                + Math.Pow(m_regions[i].SumY / m_regions[i].Area - cy, 2))).ToList();
            ave = d.Count > 0 ? d.Average() : 0;
            min = d.Count > 0 ? d.Min() : 0;
            max = d.Count > 0 ? d.Max() : 0;
        }

        // Follows the outer contour from the region's first pixel, with the region's own
        // connectivity; each straight step is 1 long and each diagonal one sqrt(2).
        private List<FvPoint> Trace(int id, out double perim)
        {
            BlobRegion r = m_regions[id];
            bool eight = r.Color == m_measured;
            int n = eight ? 8 : 4, x = r.FirstX, y = r.FirstY, d = eight ? 7 : 0, first = -1;
            List<FvPoint> points = new List<FvPoint> { new FvPoint { x = x + m_x0, y = y + m_y0 } };
            perim = 0;
            while (true)
            {
                int from = eight ? (d + (d % 2 == 0 ? 7 : 6)) % 8 : (d + 3) % 4, found = -1;
                for (int k = 0; k < n && found < 0; k++)
                {
                    int dir = (from + k) % n;
                    int nx = x + (eight ? Dx8[dir] : Dx4[dir]), ny = y + (eight ? Dy8[dir] : Dy4[dir]);
                    if (nx >= 0 && ny >= 0 && nx < m_w && ny < m_h && m_labels[ny * m_w + nx] == id) found = dir;
                }
                if (found < 0 || (first >= 0 && found == first && x == r.FirstX && y == r.FirstY)) break;
                if (first < 0) first = found;
                x += eight ? Dx8[found] : Dx4[found];
                y += eight ? Dy8[found] : Dy4[found];
                d = found;
                perim += eight && found % 2 == 1 ? Math.Sqrt(2) : 1;
                points.Add(new FvPoint { x = x + m_x0, y = y + m_y0 });
            }
            if (points.Count > 1) points.RemoveAt(points.Count - 1);
            return points;
        }

        private class BlobRegion
        {
            public int Id, Color, FirstX, FirstY, Parent, Area, TotalArea;
            public int MinX = int.MaxValue, MaxX = int.MinValue, MinY = int.MaxValue, MaxY = int.MinValue;
            public double SumX, SumY, SumXX, SumYY, SumXY;
            public double MinU = double.MaxValue, MaxU = double.MinValue, MinV = double.MaxValue, MaxV = double.MinValue;
            public long Key = long.MaxValue;
            public bool Edge;

            public void Add(int x, int y, double cos, double sin, long key)
            {
                Area++;
                TotalArea++;
                SumX += x;
                SumY += y;
                SumXX += (double)x * x;
                SumYY += (double)y * y;
                SumXY += (double)x * y;
                MinX = Math.Min(MinX, x);
                MaxX = Math.Max(MaxX, x);
                MinY = Math.Min(MinY, y);
                MaxY = Math.Max(MaxY, y);
                double u = x * cos + y * sin, v = -x * sin + y * cos;
                MinU = Math.Min(MinU, u);
                MaxU = Math.Max(MaxU, u);
                MinV = Math.Min(MinV, v);
                MaxV = Math.Max(MaxV, v);
                Key = Math.Min(Key, key);
            }
        }
    }
}
