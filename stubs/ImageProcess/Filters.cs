/*
 * Replacement (see ImageProcessing.cs): the filters that ImageProcessing.Spatial and Binary apply.
 */
using System;

namespace LEAD.Drawing.Imaging.ImageProcess
{
    /// <summary>A convolution kernel chosen by type; the result is clamped to 0..255.</summary>
    public class SpatialFilter
    {
        public enum Type
        {
            GradientN, GradientNE, GradientE, GradientSE, GradientS, GradientSW, GradientW, GradientNW,
            LaplacianI, LaplacianI1, LaplacianI2, LaplacianI3, LaplacianII, LaplacianIII,
            LaplacianLarge, LaplacianCross, LaplacianDiamond, LaplacianLargeCross, LaplacianSmall, LaplacianSquare,
            SobelVertical, SobelDirectional, SobelHorizontally,
            PrewittVertical, PrewittDirectional, PrewittHorizontally,
            ShiftAndDiffHorizontal, ShiftAndDiffVertical, ShiftAndDiffDiagonal,
            LineSegmentHorizontal, LineSegmentVertical, LineSegmentLeftToRight, LineSegmentRightToLeft
        }

        // The compass gradient's outer ring, clockwise from the top-left corner, for North; each
        // following direction turns it by one cell (45 degrees).
        static readonly int[] GradientRing = { 1, 1, 1, 1, -1, -1, -1, 1 };
        static readonly int[] RingX = { 0, 1, 2, 2, 2, 1, 0, 0 };
        static readonly int[] RingY = { 0, 0, 0, 1, 2, 2, 2, 1 };

        Type m_type;

        public void SetType(Type type)
        {
            m_type = type;
        }

        internal int[,] Kernel
        {
            get
            {
                switch (m_type)
                {
                    case Type.LaplacianI: return new int[,] { { 0, -1, 0 }, { -1, 4, -1 }, { 0, -1, 0 } };
                    case Type.LaplacianI1: return new int[,] { { -1, -1, -1 }, { -1, 8, -1 }, { -1, -1, -1 } };
                    case Type.LaplacianI2: return new int[,] { { 1, -2, 1 }, { -2, 4, -2 }, { 1, -2, 1 } };
                    case Type.LaplacianI3: return new int[,] { { -1, 0, -1 }, { 0, 4, 0 }, { -1, 0, -1 } };
                    case Type.LaplacianII: return new int[,] { { 0, 0, 0 }, { -1, 2, -1 }, { 0, 0, 0 } };
                    case Type.LaplacianIII: return new int[,] { { 0, -1, 0 }, { 0, 2, 0 }, { 0, -1, 0 } };
                    case Type.LaplacianSmall: return new int[,] { { -1, -1, 0 }, { -1, 3, 0 }, { 0, 0, 0 } };
                    case Type.LaplacianLarge: return Laplacian(2, (x, y) => true);
                    case Type.LaplacianCross: return Laplacian(2, (x, y) => x == 0 || y == 0);
                    case Type.LaplacianDiamond: return Laplacian(2, (x, y) => Math.Abs(x) + Math.Abs(y) <= 2);
                    case Type.LaplacianLargeCross: return Laplacian(3, (x, y) => x == 0 || y == 0);
                    case Type.LaplacianSquare: return Laplacian(2, (x, y) => Math.Abs(x) == 2 || Math.Abs(y) == 2);
                    case Type.SobelVertical: return new int[,] { { -1, 0, 1 }, { -2, 0, 2 }, { -1, 0, 1 } };
                    case Type.SobelDirectional: return new int[,] { { 0, 1, 2 }, { -1, 0, 1 }, { -2, -1, 0 } };
                    case Type.SobelHorizontally: return new int[,] { { -1, -2, -1 }, { 0, 0, 0 }, { 1, 2, 1 } };
                    case Type.PrewittVertical: return new int[,] { { -1, 0, 1 }, { -1, 0, 1 }, { -1, 0, 1 } };
                    case Type.PrewittDirectional: return new int[,] { { 0, 1, 1 }, { -1, 0, 1 }, { -1, -1, 0 } };
                    case Type.PrewittHorizontally: return new int[,] { { -1, -1, -1 }, { 0, 0, 0 }, { 1, 1, 1 } };
                    case Type.ShiftAndDiffHorizontal: return new int[,] { { 0, 0, 0 }, { -1, 1, 0 }, { 0, 0, 0 } };
                    case Type.ShiftAndDiffVertical: return new int[,] { { 0, -1, 0 }, { 0, 1, 0 }, { 0, 0, 0 } };
                    case Type.ShiftAndDiffDiagonal: return new int[,] { { -1, 0, 0 }, { 0, 1, 0 }, { 0, 0, 0 } };
                    case Type.LineSegmentHorizontal: return new int[,] { { -1, -1, -1 }, { 2, 2, 2 }, { -1, -1, -1 } };
                    case Type.LineSegmentVertical: return new int[,] { { -1, 2, -1 }, { -1, 2, -1 }, { -1, 2, -1 } };
                    case Type.LineSegmentLeftToRight: return new int[,] { { -1, -1, 2 }, { -1, 2, -1 }, { 2, -1, -1 } };
                    case Type.LineSegmentRightToLeft: return new int[,] { { 2, -1, -1 }, { -1, 2, -1 }, { -1, -1, 2 } };
                    default:
                        int[,] kernel = new int[3, 3];
                        kernel[1, 1] = -2;
                        for (int i = 0; i < 8; i++)
                            kernel[RingY[i], RingX[i]] = GradientRing[(i - (int)m_type + 8) % 8];
                        return kernel;
                }
            }
        }

        /// <summary>-1 on the cells of the shape around the centre, which takes their count.</summary>
        static int[,] Laplacian(int radius, Func<int, int, bool> inShape)
        {
            int size = 2 * radius + 1;
            int[,] kernel = new int[size, size];
            for (int y = -radius; y <= radius; y++)
                for (int x = -radius; x <= radius; x++)
                    if ((x != 0 || y != 0) && inShape(x, y))
                    {
                        kernel[y + radius, x + radius] = -1;
                        kernel[radius, radius]++;
                    }
            return kernel;
        }
    }

    /// <summary>A structuring element chosen by type. The types up to B9_9, VerticalEdge1, VerticalEdge2
    /// and Edge erode; the others dilate.</summary>
    public class BinaryFilter
    {
        public enum Type
        {
            B3_3, B5_5, B7_7, B9_9, VerticalEdge1, VerticalEdge2, Edge,
            B11_11, B13_13, B15_15, B17_17, Thin, Thick, Shrink, Spur
        }

        Type m_type;

        public void SetType(Type type)
        {
            m_type = type;
        }

        internal bool Erosion
        {
            get { return m_type <= Type.Edge; }
        }

        /// <summary>The element's cells as x, y offsets from the pixel.</summary>
        internal int[,] Shape
        {
            get
            {
                switch (m_type)
                {
                    case Type.VerticalEdge1: return new int[,] { { 0, -1 }, { 0, 0 }, { 0, 1 } };
                    case Type.VerticalEdge2: return new int[,] { { 0, -2 }, { 0, -1 }, { 0, 0 }, { 0, 1 }, { 0, 2 } };
                    case Type.Edge: return new int[,] { { 0, -1 }, { -1, 0 }, { 0, 0 }, { 1, 0 }, { 0, 1 } };
                    case Type.Thin: return new int[,] { { -1, 0 }, { 0, 0 }, { 1, 0 } };
                    case Type.Thick: return new int[,] { { 0, -2 }, { 0, -1 }, { -2, 0 }, { -1, 0 }, { 0, 0 }, { 1, 0 }, { 2, 0 }, { 0, 1 }, { 0, 2 } };
                    case Type.Shrink: return new int[,] { { 0, 0 }, { 1, 0 }, { 0, 1 }, { 1, 1 } };
                    case Type.Spur: return new int[,] { { -1, -1 }, { 0, 0 }, { 1, 1 } };
                    case Type.B3_3: case Type.B5_5: case Type.B7_7: case Type.B9_9:
                        return ImageProcessing.Square(3 + 2 * (int)m_type);
                    default:
                        return ImageProcessing.Square(11 + 2 * (m_type - Type.B11_11));
                }
            }
        }
    }
}
