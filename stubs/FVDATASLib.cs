// Stand-in for the imaging library's data types (FVDATASLib): plain value holders.
using System.Collections.Generic;

namespace FVDATASLib
{
    public class FvRectangle
    {
        public double xs, ys, xe, ye;
    }

    public class FvRectangleClass : FvRectangle { }

    public class FvPoint
    {
        public double x, y;
    }

    // The line a*x + b*y + c = 0.
    public class FvLine
    {
        public double a, b, c;
    }

    // Centre (x, y), full axis lengths, angle in degrees from the x axis towards +y.
    public class FvEllipse
    {
        public double x, y, axis_x, axis_y, angle;
    }

    public class FvPointGroup
    {
        internal readonly List<FvPoint> Points = new List<FvPoint>();

        public int Count { get { return Points.Count; } }

        public FvPoint Item2(int index)
        {
            return Points[index];
        }
    }

    public class FvBlobResult
    {
        public int blob_no, color, area, total_area, hole_num, sibling_num, x_min, x_max, y_min, y_max;
        public double perim, center_x, center_y, ellipse_long, ellipse_short, ellipse_angle;
        public double bounding_top_x, bounding_top_y, bounding_right_x, bounding_right_y;
        public double bounding_left_x, bounding_left_y, bounding_bottom_x, bounding_bottom_y;
        public double hole_dist_ave, hole_dist_min, hole_dist_max, sdist_ave, sdist_min, sdist_max;
    }

    public interface IFvBlobResultGroup4
    {
        FvBlobResult Item4(int index);
    }

    public class FvBlobResultGroup : IFvBlobResultGroup4
    {
        internal readonly List<FvBlobResult> Results = new List<FvBlobResult>();

        public FvBlobResult Item4(int index)
        {
            return Results[index];
        }
    }
}
