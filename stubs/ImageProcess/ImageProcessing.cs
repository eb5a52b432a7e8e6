/*
 * Replacement: a small working stand-in for the image-processing library LEAD.Drawing.Imaging.ImageProcess,
 * which can't be had here. Written from its two callers alone (011's MainForm.vb and 017's MainForm.cs),
 * with only the members they call; the pixel work is done with System.Drawing. Angles are in hundredths
 * of a degree (positive turns clockwise), percentages in tenths (-1000 to 1000), as the callers scale
 * their dialogs' values. Every operation returns a new image and leaves the source alone; it raises
 * OnProgress as it goes and at 100 when done, and returns null once a handler sets Canceled.
 */
using System;
using System.Collections.Generic;
using System.Drawing;
using System.Drawing.Drawing2D;
using System.Drawing.Imaging;
using System.Runtime.InteropServices;

namespace LEAD.Drawing.Imaging.ImageProcess
{
    public class ProgressEventArgs : EventArgs
    {
        public int Percentage;
        public bool Canceled;

        public ProgressEventArgs(int percentage)
        {
            Percentage = percentage;
        }
    }

    public class ImageProcessing
    {
        public delegate void Progress(object sender, ProgressEventArgs e);

        public event Progress OnProgress;

        /// <summary>How Size and Rotate sample the source: nearest pixel, bilinear or bicubic.</summary>
        public enum SizeFlags { NotResize, Resample, Smooth }

        public enum Channel { RGB, Red, Green, Blue }

        public enum Direction { North, NorthEast, East, SouthEast, South, SouthWest, West, NorthWest }

        static readonly int[] DirectionX = { 0, 1, 1, 1, 0, -1, -1, -1 };
        static readonly int[] DirectionY = { -1, -1, 0, 1, 1, 1, 0, -1 };

        delegate int Reducer(int[] values);

        // ---------------------------------------------------------------- geometry

        public Image Flip(Image image, object reserved)
        {
            return Remap(image, (w, h, x, y) => (h - 1 - y) * w + x);
        }

        public Image Reverse(Image image, object reserved)
        {
            return Remap(image, (w, h, x, y) => y * w + (w - 1 - x));
        }

        /// <summary>Turns the image clockwise by angle (1/100 degree). resize grows the canvas to hold all
        /// of it; otherwise the size stays and the corners are cut. Uncovered parts take fillColor.</summary>
        public Image Rotate(Image image, int angle, SizeFlags flags, bool resize, Color fillColor, object reserved)
        {
            int w = image.Width, h = image.Height, newWidth = w, newHeight = h;
            double radians = angle / 100.0 * Math.PI / 180;
            if (resize)
            {
                double cos = Math.Abs(Math.Cos(radians)), sin = Math.Abs(Math.Sin(radians));
                newWidth = Math.Max(1, (int)Math.Round(w * cos + h * sin));
                newHeight = Math.Max(1, (int)Math.Round(w * sin + h * cos));
            }
            Matrix matrix = new Matrix();
            matrix.Translate(newWidth / 2f, newHeight / 2f);
            matrix.Rotate(angle / 100f);
            matrix.Translate(-w / 2f, -h / 2f);
            return Draw(image, newWidth, newHeight, matrix, flags, fillColor);
        }

        /// <summary>Slants the image by angle (1/100 degree): its rows when horizontal, its columns
        /// otherwise. The canvas grows to hold the slanted image.</summary>
        public Image Shear(Image image, int angle, bool horizontal, Color fillColor, object reserved)
        {
            int w = image.Width, h = image.Height;
            float tan = (float)Math.Tan(angle / 100.0 * Math.PI / 180);
            int grow = (int)Math.Ceiling(Math.Abs(tan) * (horizontal ? h : w));
            float offset = tan < 0 ? grow : 0;
            Matrix matrix = horizontal ? new Matrix(1, 0, tan, 1, offset, 0) : new Matrix(1, tan, 0, 1, 0, offset);
            return Draw(image, horizontal ? w + grow : w, horizontal ? h : h + grow, matrix, SizeFlags.Resample, fillColor);
        }

        /// <summary>Finds the slant of the dark lines (text, rules) within 20 degrees, reports it in angle
        /// (1/100 degree, positive when they fall to the right) and turns the image back by it.</summary>
        public Image Deskew(Image image, out int angle, Color fillColor, object reserved)
        {
            angle = 0;
            int w, h;
            int[] px = Read(image, out w, out h);
            const int steps = 160;
            List<Point> dark = new List<Point>();
            for (int y = 0; y < h; y++)
                for (int x = 0; x < w; x++)
                    if (Luminance(px[y * w + x]) < 128)
                        dark.Add(new Point(x, y));
            double bestScore = -1;
            for (int step = 0; step <= steps; step++)
            {
                if (!Report(step * 90 / steps))
                    return null;
                int candidate = -2000 + step * 4000 / steps;
                double tan = Math.Tan(candidate / 100.0 * Math.PI / 180);
                int[] rows = new int[h + 2 * w + 2];
                foreach (Point p in dark)
                    rows[(int)Math.Round(p.Y - p.X * tan) + w + 1]++;
                double score = 0;
                foreach (int count in rows)
                    score += (double)count * count;
                if (score > bestScore || (score == bestScore && Math.Abs(candidate) < Math.Abs(angle)))
                {
                    bestScore = score;
                    angle = candidate;
                }
            }
            if (angle == 0)
                return Report(100) ? Write(px, w, h) : null;
            return Rotate(image, -angle, SizeFlags.Resample, false, fillColor, reserved);
        }

        /// <summary>Cuts away the border whose pixels differ from the top-left pixel by no more than
        /// threshold in any channel.</summary>
        public Image AutoTrim(Image image, int threshold, object reserved)
        {
            int w, h;
            int[] px = Read(image, out w, out h);
            int border = px[0], left = w, right = -1, top = h, bottom = -1;
            bool done = Rows(h, y =>
            {
                for (int x = 0; x < w; x++)
                {
                    int c = px[y * w + x];
                    if (Math.Abs(R(c) - R(border)) > threshold || Math.Abs(G(c) - G(border)) > threshold || Math.Abs(B(c) - B(border)) > threshold)
                    {
                        left = Math.Min(left, x);
                        right = Math.Max(right, x);
                        top = Math.Min(top, y);
                        bottom = Math.Max(bottom, y);
                    }
                }
            });
            if (!done)
                return null;
            if (right < 0)
                return Write(px, w, h);
            return Write(px, w, h).Clone(new Rectangle(left, top, right - left + 1, bottom - top + 1), PixelFormat.Format32bppArgb);
        }

        public Image Size(Image image, int width, int height, SizeFlags flags, object reserved)
        {
            Matrix matrix = new Matrix();
            matrix.Scale((float)width / image.Width, (float)height / image.Height);
            return Draw(image, width, height, matrix, flags, Color.Transparent);
        }

        // ---------------------------------------------------------------- effects

        /// <summary>Keeps levels (2 to 64) values in each colour plane.</summary>
        public Image Posterize(Image image, int levels, object reserved)
        {
            return Lut(image, v => (int)Math.Round(Math.Round(v * (levels - 1) / 255.0) * 255.0 / (levels - 1)));
        }

        /// <summary>Paints each tileSize square with its average colour.</summary>
        public Image Mosaic(Image image, int tileSize, object reserved)
        {
            int w, h;
            int[] px = Read(image, out w, out h);
            int[] result = new int[px.Length];
            bool done = Rows((h + tileSize - 1) / tileSize, tileRow =>
            {
                int top = tileRow * tileSize, bottom = Math.Min(h, top + tileSize);
                for (int left = 0; left < w; left += tileSize)
                {
                    int right = Math.Min(w, left + tileSize);
                    long a = 0, r = 0, g = 0, b = 0, n = (right - left) * (bottom - top);
                    for (int y = top; y < bottom; y++)
                        for (int x = left; x < right; x++)
                        {
                            int c = px[y * w + x];
                            a += A(c); r += R(c); g += G(c); b += B(c);
                        }
                    int average = Argb((int)(a / n), (int)(r / n), (int)(g / n), (int)(b / n));
                    for (int y = top; y < bottom; y++)
                        for (int x = left; x < right; x++)
                            result[y * w + x] = average;
                }
            });
            return done ? Write(result, w, h) : null;
        }

        public Image Average(Image image, int size, object reserved)
        {
            return Window(image, Square(size), values => Sum(values) / values.Length);
        }

        public Image Median(Image image, int size, object reserved)
        {
            return Window(image, Square(size), values => { Array.Sort(values); return values[values.Length / 2]; });
        }

        /// <summary>Raises (positive) or softens (negative) the difference between each pixel and its
        /// 3x3 average; percentage runs from -100 to 100.</summary>
        public Image Sharpen(Image image, int percentage, object reserved)
        {
            return Window(image, Square(3), values => values[4] + (values[4] - Sum(values) / 9) * percentage / 50);
        }

        /// <summary>Adds random noise of up to level percent of the full scale to the chosen channels.</summary>
        public Image AddNoise(Image image, int level, Channel channel, object reserved)
        {
            Random random = new Random();
            int range = level * 255 / 100;
            return Pixels(image, c =>
            {
                int r = R(c), g = G(c), b = B(c);
                if (channel == Channel.RGB || channel == Channel.Red) r += random.Next(-range, range + 1);
                if (channel == Channel.RGB || channel == Channel.Green) g += random.Next(-range, range + 1);
                if (channel == Channel.RGB || channel == Channel.Blue) b += random.Next(-range, range + 1);
                return Argb(A(c), r, g, b);
            });
        }

        /// <summary>Relief lit from direction: mid-grey plus the difference across each pixel, times
        /// depth / 100.</summary>
        public Image Emboss(Image image, Direction direction, int depth, object reserved)
        {
            int dx = DirectionX[(int)direction], dy = DirectionY[(int)direction];
            return Window(image, new int[,] { { dx, dy }, { -dx, -dy } }, values => 128 + (values[0] - values[1]) * depth / 100);
        }

        /// <summary>Gives each pixel the average colour of the most common brightness in its size x size
        /// neighbourhood.</summary>
        public Image Oilify(Image image, int size, object reserved)
        {
            int w, h;
            int[] px = Read(image, out w, out h);
            int[] result = new int[px.Length];
            int half = size / 2;
            bool done = Rows(h, y =>
            {
                int[] count = new int[32], r = new int[32], g = new int[32], b = new int[32];
                for (int x = 0; x < w; x++)
                {
                    Array.Clear(count, 0, 32); Array.Clear(r, 0, 32); Array.Clear(g, 0, 32); Array.Clear(b, 0, 32);
                    for (int j = -half; j <= half; j++)
                        for (int i = -half; i <= half; i++)
                        {
                            int c = px[Clamp(y + j, h - 1) * w + Clamp(x + i, w - 1)];
                            int bin = Luminance(c) / 8;
                            count[bin]++; r[bin] += R(c); g[bin] += G(c); b[bin] += B(c);
                        }
                    int most = 0;
                    for (int bin = 1; bin < 32; bin++)
                        if (count[bin] > count[most])
                            most = bin;
                    result[y * w + x] = Argb(A(px[y * w + x]), r[most] / count[most], g[most] / count[most], b[most] / count[most]);
                }
            });
            return done ? Write(result, w, h) : null;
        }

        // ---------------------------------------------------------------- filters

        public Image Spatial(Image image, SpatialFilter filter, object reserved)
        {
            int[,] kernel = filter.Kernel;
            int size = kernel.GetLength(0);
            return Window(image, Square(size), values =>
            {
                int sum = 0;
                for (int i = 0; i < values.Length; i++)
                    sum += values[i] * kernel[i / size, i % size];
                return sum;
            });
        }

        /// <summary>Erosion (the darkest value under the shape) or dilation (the brightest), as the
        /// filter's type says.</summary>
        public Image Binary(Image image, BinaryFilter filter, object reserved)
        {
            bool erode = filter.Erosion;
            return Window(image, filter.Shape, values => erode ? Min(values) : Max(values));
        }

        public Image Max(Image image, int size, object reserved)
        {
            return Window(image, Square(size), Max);
        }

        public Image Min(Image image, int size, object reserved)
        {
            return Window(image, Square(size), Min);
        }

        // ---------------------------------------------------------------- colour

        public Image Invert(Image image, object reserved)
        {
            return Lut(image, v => 255 - v);
        }

        /// <summary>Adds change / 1000 of the full scale (change from -1000 to 1000).</summary>
        public Image ChangeIntensity(Image image, int change, object reserved)
        {
            return Lut(image, v => v + change * 255 / 1000);
        }

        /// <summary>Spreads (positive) or gathers (negative) the values around mid-grey by change / 1000.</summary>
        public Image ChangeContrast(Image image, int change, object reserved)
        {
            return Lut(image, v => 128 + (v - 128) * (1000 + change) / 1000);
        }

        /// <summary>Turns each pixel's hue by angle degrees.</summary>
        public Image ChangeHue(Image image, int angle, object reserved)
        {
            return Hsv(image, (hue, saturation) => hue + angle, (hue, saturation) => saturation);
        }

        /// <summary>Scales each pixel's saturation by (1000 + change) / 1000.</summary>
        public Image ChangeSaturation(Image image, int change, object reserved)
        {
            return Hsv(image, (hue, saturation) => hue, (hue, saturation) => Math.Min(1, saturation * (1000 + change) / 1000));
        }

        /// <summary>Spreads each channel's values evenly over the full scale by their histogram.</summary>
        public Image HistoEqualize(Image image, object reserved)
        {
            int w, h;
            int[] px = Read(image, out w, out h);
            int[][] luts = new int[3][];
            for (int channel = 0; channel < 3; channel++)
            {
                int[] cumulative = new int[256];
                foreach (int c in px)
                    cumulative[(c >> (16 - 8 * channel)) & 255]++;
                for (int v = 1; v < 256; v++)
                    cumulative[v] += cumulative[v - 1];
                int first = 0;
                while (cumulative[first] == 0)
                    first++;
                int lowest = cumulative[first], total = px.Length;
                luts[channel] = new int[256];
                for (int v = 0; v < 256; v++)
                    luts[channel][v] = total == lowest ? v : (int)((long)Math.Max(0, cumulative[v] - lowest) * 255 / (total - lowest));
            }
            return Lut(px, w, h, luts[0], luts[1], luts[2]);
        }

        /// <summary>Stretches the range from the darkest to the brightest value over the full scale.</summary>
        public Image StretchIntensity(Image image, object reserved)
        {
            int w, h, low = 255, high = 0;
            int[] px = Read(image, out w, out h);
            foreach (int c in px)
            {
                low = Math.Min(low, Math.Min(R(c), Math.Min(G(c), B(c))));
                high = Math.Max(high, Math.Max(R(c), Math.Max(G(c), B(c))));
            }
            return Lut(px, w, h, v => high == low ? v : (v - low) * 255 / (high - low));
        }

        /// <summary>Applies the gamma gamma / 100 (1 to 499 for 0.01 to 4.99); above 100 brightens.</summary>
        public Image GammaCorrect(Image image, int gamma, object reserved)
        {
            return Lut(image, v => (int)Math.Round(255 * Math.Pow(v / 255.0, 100.0 / gamma)));
        }

        /// <summary>White where a pixel's brightness lies from low to high, black elsewhere.</summary>
        public Image IntensityDetect(Image image, int low, int high, object reserved)
        {
            return Pixels(image, c =>
            {
                int v = Luminance(c);
                return v >= low && v <= high ? Argb(A(c), 255, 255, 255) : Argb(A(c), 0, 0, 0);
            });
        }

        /// <summary>Like ChangeContrast, around the image's mean brightness instead of mid-grey.</summary>
        public Image HistoContrast(Image image, int change, object reserved)
        {
            int w, h;
            long sum = 0;
            int[] px = Read(image, out w, out h);
            foreach (int c in px)
                sum += Luminance(c);
            int mean = (int)(sum / px.Length);
            return Lut(px, w, h, v => mean + (v - mean) * (1000 + change) / 1000);
        }

        /// <summary>Inverts the values above threshold.</summary>
        public Image Solarize(Image image, int threshold, object reserved)
        {
            return Lut(image, v => v > threshold ? 255 - v : v);
        }

        // ---------------------------------------------------------------- helpers

        bool Report(int percentage)
        {
            if (OnProgress == null)
                return true;
            ProgressEventArgs e = new ProgressEventArgs(percentage);
            OnProgress(this, e);
            return !e.Canceled;
        }

        /// <summary>Runs row for each of count rows, reporting progress whenever the percentage moves
        /// and 100 at the end; false when a handler cancelled.</summary>
        bool Rows(int count, Action<int> row)
        {
            int reported = -1;
            for (int y = 0; y < count; y++)
            {
                int percentage = y * 100 / count;
                if (percentage != reported)
                {
                    reported = percentage;
                    if (!Report(percentage))
                        return false;
                }
                row(y);
            }
            return Report(100);
        }

        Image Remap(Image image, Func<int, int, int, int, int> source)
        {
            int w, h;
            int[] px = Read(image, out w, out h);
            int[] result = new int[px.Length];
            bool done = Rows(h, y =>
            {
                for (int x = 0; x < w; x++)
                    result[y * w + x] = px[source(w, h, x, y)];
            });
            return done ? Write(result, w, h) : null;
        }

        Image Pixels(Image image, Func<int, int> map)
        {
            int w, h;
            return Pixels(Read(image, out w, out h), w, h, map);
        }

        /// <summary>Maps pixels already read from an image, in place, into a new image.</summary>
        Image Pixels(int[] px, int w, int h, Func<int, int> map)
        {
            bool done = Rows(h, y =>
            {
                for (int x = 0; x < w; x++)
                    px[y * w + x] = map(px[y * w + x]);
            });
            return done ? Write(px, w, h) : null;
        }

        Image Lut(Image image, Func<int, int> map)
        {
            int w, h;
            return Lut(Read(image, out w, out h), w, h, map);
        }

        Image Lut(int[] px, int w, int h, Func<int, int> map)
        {
            int[] lut = new int[256];
            for (int v = 0; v < 256; v++)
                lut[v] = map(v);
            return Lut(px, w, h, lut, lut, lut);
        }

        Image Lut(int[] px, int w, int h, int[] red, int[] green, int[] blue)
        {
            return Pixels(px, w, h, c => Argb(A(c), red[R(c)], green[G(c)], blue[B(c)]));
        }

        Image Hsv(Image image, Func<double, double, double> hueMap, Func<double, double, double> saturationMap)
        {
            return Pixels(image, c =>
            {
                double r = R(c) / 255.0, g = G(c) / 255.0, b = B(c) / 255.0;
                double max = Math.Max(r, Math.Max(g, b)), min = Math.Min(r, Math.Min(g, b)), delta = max - min;
                double hue = delta == 0 ? 0 : max == r ? 60 * ((g - b) / delta) : max == g ? 60 * ((b - r) / delta + 2) : 60 * ((r - g) / delta + 4);
                double saturation = max == 0 ? 0 : delta / max;
                double newHue = ((hueMap(hue, saturation) % 360) + 360) % 360, newSaturation = saturationMap(hue, saturation);
                double chroma = max * newSaturation, x = chroma * (1 - Math.Abs(newHue / 60 % 2 - 1)), m = max - chroma;
                int sector = (int)(newHue / 60) % 6;
                double[] rgb = sector == 0 ? new[] { chroma, x, 0 } : sector == 1 ? new[] { x, chroma, 0 } : sector == 2 ? new[] { 0, chroma, x }
                    : sector == 3 ? new[] { 0, x, chroma } : sector == 4 ? new[] { x, 0, chroma } : new[] { chroma, 0, x };
                return Argb(A(c), (int)Math.Round((rgb[0] + m) * 255), (int)Math.Round((rgb[1] + m) * 255), (int)Math.Round((rgb[2] + m) * 255));
            });
        }

        /// <summary>Gives each channel of each pixel what reduce makes of the values at the offsets
        /// (x, y pairs) around it; the image's edge pixels stand in for those beyond it.</summary>
        Image Window(Image image, int[,] offsets, Reducer reduce)
        {
            int w, h;
            int[] px = Read(image, out w, out h);
            int[] result = new int[px.Length];
            int n = offsets.GetLength(0);
            bool done = Rows(h, y =>
            {
                int[] values = new int[n];
                for (int x = 0; x < w; x++)
                {
                    int pixel = A(px[y * w + x]);
                    for (int shift = 16; shift >= 0; shift -= 8)
                    {
                        for (int i = 0; i < n; i++)
                            values[i] = (px[Clamp(y + offsets[i, 1], h - 1) * w + Clamp(x + offsets[i, 0], w - 1)] >> shift) & 255;
                        pixel = (pixel << 8) | Clamp(reduce(values), 255);
                    }
                    result[y * w + x] = pixel;
                }
            });
            return done ? Write(result, w, h) : null;
        }

        /// <summary>Draws the image through matrix onto a width x height canvas of fillColor, a band of
        /// rows at a time so that progress can be reported.</summary>
        Image Draw(Image image, int width, int height, Matrix matrix, SizeFlags flags, Color fillColor)
        {
            Bitmap result = new Bitmap(width, height, PixelFormat.Format32bppArgb);
            using (Graphics graphics = Graphics.FromImage(result))
            {
                graphics.Clear(fillColor);
                graphics.InterpolationMode = flags == SizeFlags.Smooth ? InterpolationMode.HighQualityBicubic
                    : flags == SizeFlags.Resample ? InterpolationMode.HighQualityBilinear : InterpolationMode.NearestNeighbor;
                graphics.PixelOffsetMode = PixelOffsetMode.Half;
                int band = Math.Max(1, (height + 9) / 10);
                bool done = Rows((height + band - 1) / band, i =>
                {
                    graphics.ResetTransform();
                    graphics.SetClip(new Rectangle(0, i * band, width, band));
                    graphics.Transform = matrix;
                    graphics.DrawImage(image, new Rectangle(0, 0, image.Width, image.Height));
                });
                if (!done)
                {
                    result.Dispose();
                    return null;
                }
            }
            return result;
        }

        internal static int[,] Square(int size)
        {
            int[,] offsets = new int[size * size, 2];
            for (int i = 0; i < size * size; i++)
            {
                offsets[i, 0] = i % size - size / 2;
                offsets[i, 1] = i / size - size / 2;
            }
            return offsets;
        }

        static int[] Read(Image image, out int width, out int height)
        {
            width = image.Width;
            height = image.Height;
            using (Bitmap bitmap = new Bitmap(image))
            {
                BitmapData data = bitmap.LockBits(new Rectangle(0, 0, width, height), ImageLockMode.ReadOnly, PixelFormat.Format32bppArgb);
                int[] px = new int[width * height];
                for (int y = 0; y < height; y++)
                    Marshal.Copy(new IntPtr(data.Scan0.ToInt64() + (long)y * data.Stride), px, y * width, width);
                bitmap.UnlockBits(data);
                return px;
            }
        }

        static Bitmap Write(int[] px, int width, int height)
        {
            Bitmap bitmap = new Bitmap(width, height, PixelFormat.Format32bppArgb);
            BitmapData data = bitmap.LockBits(new Rectangle(0, 0, width, height), ImageLockMode.WriteOnly, PixelFormat.Format32bppArgb);
            for (int y = 0; y < height; y++)
                Marshal.Copy(px, y * width, new IntPtr(data.Scan0.ToInt64() + (long)y * data.Stride), width);
            bitmap.UnlockBits(data);
            return bitmap;
        }

        static int Sum(int[] values)
        {
            int sum = 0;
            foreach (int v in values)
                sum += v;
            return sum;
        }

        static int Max(int[] values)
        {
            int max = 0;
            foreach (int v in values)
                max = Math.Max(max, v);
            return max;
        }

        static int Min(int[] values)
        {
            int min = 255;
            foreach (int v in values)
                min = Math.Min(min, v);
            return min;
        }

        static int Clamp(int v, int max) { return v < 0 ? 0 : v > max ? max : v; }
        static int A(int c) { return (c >> 24) & 255; }
        static int R(int c) { return (c >> 16) & 255; }
        static int G(int c) { return (c >> 8) & 255; }
        static int B(int c) { return c & 255; }
        static int Luminance(int c) { return (R(c) * 299 + G(c) * 587 + B(c) * 114) / 1000; }
        static int Argb(int a, int r, int g, int b) { return (a << 24) | (Clamp(r, 255) << 16) | (Clamp(g, 255) << 8) | Clamp(b, 255); }
    }
}
