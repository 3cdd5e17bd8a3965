// Stand-in for the parts of AForge.NET that Pandora calls (AForge, AForge.Imaging, AForge.Controls,
// AForge.Video.FFMPEG), written from its callers VideoTracking and videoPlayer: colour filtering, BT.709
// grayscale, threshold, blob counting, a picture box, and a video reader that decodes through Stubs.MediaFile.
using System;
using System.Collections.Generic;
using System.Diagnostics;
using System.Drawing;
using System.Drawing.Imaging;
using System.IO;
using System.Runtime.InteropServices;

namespace AForge
{
    /// <summary>A range of whole numbers, both ends included.</summary>
    public struct IntRange
    {
        public IntRange(int min, int max) { Min = min; Max = max; }
        public int Min { get; }
        public int Max { get; }
        internal bool Has(int v) { return v >= Min && v <= Max; }
    }

    internal static class Pixels
    {
        /// <summary>Hands the bitmap's pixels to work as one array (with stride and bytes per pixel: 1, 3 or 4,
        /// blue first) and, when write is set, puts them back. Other formats are read through a 32-bit copy.</summary>
        internal static void Edit(Bitmap b, bool write, Action<byte[], int, int> work)
        {
            int bpp;
            switch (b.PixelFormat)
            {
                case PixelFormat.Format8bppIndexed: bpp = 1; break;
                case PixelFormat.Format24bppRgb: bpp = 3; break;
                case PixelFormat.Format32bppRgb: case PixelFormat.Format32bppArgb: bpp = 4; break;
                default:
                    if (write) throw new ArgumentException("Unsupported pixel format: " + b.PixelFormat);
                    using (var copy = new Bitmap(b.Width, b.Height, PixelFormat.Format32bppArgb))
                    {
                        using (var g = Graphics.FromImage(copy)) g.DrawImage(b, 0, 0, b.Width, b.Height);
                        Edit(copy, false, work);
                    }
                    return;
            }
            var data = b.LockBits(new Rectangle(0, 0, b.Width, b.Height),
                write ? ImageLockMode.ReadWrite : ImageLockMode.ReadOnly, b.PixelFormat);
            try
            {
                var buf = new byte[data.Stride * b.Height];
                Marshal.Copy(data.Scan0, buf, 0, buf.Length);
                work(buf, data.Stride, bpp);
                if (write) Marshal.Copy(buf, 0, data.Scan0, buf.Length);
            }
            finally { b.UnlockBits(data); }
        }
    }
}

namespace AForge.Imaging.Filters
{
    /// <summary>Keeps the pixels whose red, green and blue all lie in their ranges; paints the rest black.</summary>
    public class ColorFiltering
    {
        public IntRange Red { get; set; } = new IntRange(0, 255);
        public IntRange Green { get; set; } = new IntRange(0, 255);
        public IntRange Blue { get; set; } = new IntRange(0, 255);

        public void ApplyInPlace(Bitmap image)
        {
            if (image.PixelFormat == PixelFormat.Format8bppIndexed)
                throw new ArgumentException("ColorFiltering needs a colour image.");
            Pixels.Edit(image, true, (p, stride, bpp) =>
            {
                for (int y = 0; y < image.Height; y++)
                    for (int x = 0, i = y * stride; x < image.Width; x++, i += bpp)
                        if (!(Red.Has(p[i + 2]) && Green.Has(p[i + 1]) && Blue.Has(p[i])))
                            p[i] = p[i + 1] = p[i + 2] = 0;
            });
        }
    }

    /// <summary>Turns a colour image into a new 8-bit grayscale one with the given weights.</summary>
    public class Grayscale
    {
        public static class CommonAlgorithms
        {
            public static readonly Grayscale BT709 = new Grayscale(0.2126, 0.7152, 0.0722);
        }

        readonly double cr, cg, cb;

        Grayscale(double red, double green, double blue) { cr = red; cg = green; cb = blue; }

        public Bitmap Apply(Bitmap image)
        {
            int w = image.Width, h = image.Height;
            var gray = new Bitmap(w, h, PixelFormat.Format8bppIndexed);
            ColorPalette pal = gray.Palette;
            for (int k = 0; k < 256; k++) pal.Entries[k] = Color.FromArgb(k, k, k);
            gray.Palette = pal;
            Pixels.Edit(image, false, (s, ss, sb) => Pixels.Edit(gray, true, (d, ds, db) =>
            {
                for (int y = 0; y < h; y++)
                    for (int x = 0; x < w; x++)
                    {
                        int i = y * ss + x * sb;
                        double v = sb == 1 ? s[i] : cr * s[i + 2] + cg * s[i + 1] + cb * s[i];
                        d[y * ds + x] = (byte)Math.Min(255, (int)(v + 0.5));
                    }
            }));
            return gray;
        }
    }

    /// <summary>On an 8-bit grayscale image: values at the threshold or above become white, the rest black.</summary>
    public class Threshold
    {
        public Threshold(int threshold) { ThresholdValue = threshold; }
        public int ThresholdValue { get; set; }

        public void ApplyInPlace(Bitmap image)
        {
            if (image.PixelFormat != PixelFormat.Format8bppIndexed)
                throw new ArgumentException("Threshold needs an 8-bit grayscale image.");
            Pixels.Edit(image, true, (p, stride, bpp) =>
            {
                for (int y = 0; y < image.Height; y++)
                    for (int x = 0, i = y * stride; x < image.Width; x++, i++)
                        p[i] = (byte)(p[i] >= ThresholdValue ? 255 : 0);
            });
        }
    }
}

namespace AForge.Imaging
{
    /// <summary>One connected region found by BlobCounter.</summary>
    public class Blob
    {
        internal Blob(Rectangle rect) { Rectangle = rect; }
        /// <summary>The region's bounding box.</summary>
        public Rectangle Rectangle { get; }
    }

    /// <summary>Finds the connected regions of non-black pixels (8-connectivity: diagonal neighbours join).</summary>
    public class BlobCounter
    {
        readonly List<Blob> blobs = new List<Blob>();

        public bool FilterBlobs { get; set; }
        public int MinWidth { get; set; } = 1;
        public int MinHeight { get; set; } = 1;

        public void ProcessImage(Bitmap image)
        {
            int w = image.Width, h = image.Height;
            var on = new bool[w * h];
            Pixels.Edit(image, false, (p, stride, bpp) =>
            {
                for (int y = 0; y < h; y++)
                    for (int x = 0; x < w; x++)
                    {
                        int i = y * stride + x * bpp;
                        on[y * w + x] = bpp == 1 ? p[i] != 0 : (p[i] | p[i + 1] | p[i + 2]) != 0;
                    }
            });
            blobs.Clear();
            var stack = new Stack<int>();
            for (int start = 0; start < on.Length; start++)
            {
                if (!on[start]) continue;
                int x0 = w, y0 = h, x1 = -1, y1 = -1;
                on[start] = false;
                stack.Push(start);
                while (stack.Count > 0)
                {
                    int c = stack.Pop(), cx = c % w, cy = c / w;
                    x0 = Math.Min(x0, cx); x1 = Math.Max(x1, cx);
                    y0 = Math.Min(y0, cy); y1 = Math.Max(y1, cy);
                    for (int ny = Math.Max(0, cy - 1); ny <= Math.Min(h - 1, cy + 1); ny++)
                        for (int nx = Math.Max(0, cx - 1); nx <= Math.Min(w - 1, cx + 1); nx++)
                            if (on[ny * w + nx]) { on[ny * w + nx] = false; stack.Push(ny * w + nx); }
                }
                var r = new Rectangle(x0, y0, x1 - x0 + 1, y1 - y0 + 1);
                if (!FilterBlobs || (r.Width >= MinWidth && r.Height >= MinHeight)) blobs.Add(new Blob(r));
            }
        }

        public Blob[] GetObjectsInformation() { return blobs.ToArray(); }
    }
}

namespace AForge.Controls
{
    /// <summary>A picture box for the filters' images (8-bit grayscale included).</summary>
    public class PictureBox : System.Windows.Forms.PictureBox
    {
    }
}

namespace AForge.Video.FFMPEG
{
    /// <summary>Reads a video file's frames one after another, decoded by ffmpeg (Stubs.MediaFile).</summary>
    public class VideoFileReader
    {
        Stubs.MediaFile file;
        Process frames;

        public void Open(string fileName)
        {
            Stubs.MediaFile m = Stubs.MediaFile.Open(fileName);
            if (m == null) throw new IOException("Cannot open video file: " + fileName);
            Stop();
            file = m;
            frames = m.StartFrames();
        }

        /// <summary>The next frame in file order; null after the last.</summary>
        public Bitmap ReadVideoFrame()
        {
            if (file == null) throw new IOException("No video file is open.");
            if (frames == null) return null;
            Bitmap b = file.NextFrame(frames);
            if (b == null) Stop();
            return b;
        }

        /// <summary>Closes the file; ReadVideoFrame then fails until the next Open.</summary>
        public void Close()
        {
            Stop();
            file = null;
        }

        void Stop()
        {
            if (frames == null) return;
            try { if (!frames.HasExited) frames.Kill(); } catch (InvalidOperationException) { }
            frames.Dispose();
            frames = null;
        }
    }
}
