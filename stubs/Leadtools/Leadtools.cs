// Stand-in for LEADTOOLS imaging, written from RenleLor's callers (WP_Class1): only the members it uses, over System.Drawing.
using System;
using System.Drawing;
using System.Drawing.Drawing2D;
using System.Drawing.Imaging;
using System.IO;
using System.Linq;

namespace Leadtools
{
    public enum RasterSupportType { }
    public enum RasterImageFormat { Jpeg = 1, Png = 2 }
    public enum RasterSizeFlags { Bicubic = 1 }

    public static class RasterSupport
    {
        // Stored only: the stand-in has nothing to unlock.
        public static void Unlock(RasterSupportType type, string key) { }
    }

    public struct RasterColor
    {
        internal readonly int R, G, B;
        public RasterColor(int r, int g, int b) { R = r; G = g; B = b; }
    }

    public sealed class RasterImage : IDisposable
    {
        internal Bitmap Bitmap;
        internal RasterImage(Bitmap bitmap) { Bitmap = bitmap; }
        public void Dispose() => Bitmap.Dispose();
        public int Width => Bitmap.Width;
        public int Height => Bitmap.Height;
        public int XResolution => Dpi(Bitmap.HorizontalResolution);
        public int YResolution => Dpi(Bitmap.VerticalResolution);
        // Files that state no resolution count as 96 dpi.
        internal static int Dpi(float resolution) => resolution >= 1 ? (int)Math.Round(resolution) : 96;
    }
}

namespace Leadtools.Codecs
{
    public enum CodecsSavePageMode { Overwrite = 1 }

    public sealed class CodecsImageInfo
    {
        public int Width { get; internal set; }
        public int Height { get; internal set; }
        public int XResolution { get; internal set; }
    }

    public sealed class CodecsJpegSaveOptions
    {
        /// <summary>2 (best) .. 255 (smallest file).</summary>
        public int QualityFactor { get; set; } = 2;
        public int Passes { get; set; }
        public bool SaveOldJtif { get; set; }
    }
    public sealed class CodecsPngSaveOptions { public int QualityFactor { get; set; } }
    public sealed class CodecsJpegOptions { public CodecsJpegSaveOptions Save { get; } = new CodecsJpegSaveOptions(); }
    public sealed class CodecsPngOptions { public CodecsPngSaveOptions Save { get; } = new CodecsPngSaveOptions(); }
    public sealed class CodecsOptions
    {
        public CodecsJpegOptions Jpeg { get; } = new CodecsJpegOptions();
        public CodecsPngOptions Png { get; } = new CodecsPngOptions();
    }

    public sealed class RasterCodecs : IDisposable
    {
        public static void Startup() { }
        // The stand-in holds nothing to release.
        public void Dispose() { }
        public CodecsOptions Options { get; } = new CodecsOptions();

        public CodecsImageInfo GetInformation(string fileName, bool totalPages)
        {
            using (var fs = File.OpenRead(fileName))
            using (var img = Image.FromStream(fs, false, false))
                return new CodecsImageInfo { Width = img.Width, Height = img.Height, XResolution = RasterImage.Dpi(img.HorizontalResolution) };
        }

        // Read into memory so the file stays unlocked; the bitmap keeps its resolution.
        public RasterImage Load(string fileName) =>
            new RasterImage(new Bitmap(new MemoryStream(File.ReadAllBytes(fileName))));

        public void Save(RasterImage image, string fileName, RasterImageFormat format, int bitsPerPixel,
                         int firstPage, int lastPage, int firstSavePage, CodecsSavePageMode pageMode)
        {
            var src = image.Bitmap;
            using (var bmp = bitsPerPixel == 24 ? src.Clone(new Rectangle(0, 0, src.Width, src.Height), PixelFormat.Format24bppRgb) : new Bitmap(src))
            {
                bmp.SetResolution(src.HorizontalResolution, src.VerticalResolution);
                if (format == RasterImageFormat.Png) { bmp.Save(fileName, ImageFormat.Png); return; }
                // LEAD's factor runs the other way: 2 = best quality; GDI+ wants 0..100 percent.
                long quality = Math.Max(5, Math.Min(100, 100 - Options.Jpeg.Save.QualityFactor));
                var codec = ImageCodecInfo.GetImageEncoders().First(c => c.FormatID == ImageFormat.Jpeg.Guid);
                using (var ps = new EncoderParameters(1))
                {
                    ps.Param[0] = new EncoderParameter(Encoder.Quality, quality);
                    bmp.Save(fileName, codec, ps);
                }
            }
        }
    }
}

namespace Leadtools.ImageProcessing
{
    public sealed class SizeCommand
    {
        public int Width { get; set; }
        public int Height { get; set; }
        public RasterSizeFlags Flags { get; set; }

        public void Run(RasterImage image)
        {
            var src = image.Bitmap;
            var dst = new Bitmap(Width, Height, PixelFormat.Format32bppArgb);
            dst.SetResolution(src.HorizontalResolution, src.VerticalResolution);
            using (var g = Graphics.FromImage(dst))
            using (var wrap = new ImageAttributes())
            {
                g.InterpolationMode = Flags == RasterSizeFlags.Bicubic ? InterpolationMode.HighQualityBicubic : InterpolationMode.NearestNeighbor;
                g.PixelOffsetMode = PixelOffsetMode.HighQuality;
                wrap.SetWrapMode(WrapMode.TileFlipXY); // no dark seam at the edges
                g.DrawImage(src, new Rectangle(0, 0, Width, Height), 0, 0, src.Width, src.Height, GraphicsUnit.Pixel, wrap);
            }
            image.Bitmap = dst;
        }
    }
}

namespace Leadtools.ImageProcessing.Color
{
    public sealed class ColorReplaceCommandColor
    {
        public RasterColor Color { get; set; }
        /// <summary>0..1000: how far (largest channel difference, in tenths of a percent) a pixel may be from Color.</summary>
        public int Fuzziness { get; set; }
    }

    public sealed class ColorReplaceCommand
    {
        public ColorReplaceCommandColor[] Colors { get; set; }
        /// <summary>Hue shift in hundredths of a degree.</summary>
        public int Hue { get; set; }
        /// <summary>Saturation change, percent of the pixel's saturation.</summary>
        public int Saturation { get; set; }
        /// <summary>Brightness increase, percent.</summary>
        public int Brightness { get; set; }

        // Pixels near one of Colors are shifted in hue, saturation and lightness, fully at the
        // colour itself and fading out towards the fuzziness limit.
        public void Run(RasterImage image)
        {
            if (Colors == null) return;
            var bmp = new Bitmap(image.Bitmap);
            bmp.SetResolution(image.Bitmap.HorizontalResolution, image.Bitmap.VerticalResolution);
            for (int y = 0; y < bmp.Height; y++)
                for (int x = 0; x < bmp.Width; x++)
                {
                    var p = bmp.GetPixel(x, y);
                    double w = Colors.Max(c => c.Fuzziness <= 0 ? 0 : 1 - Math.Max(Math.Abs(p.R - c.Color.R), Math.Max(Math.Abs(p.G - c.Color.G), Math.Abs(p.B - c.Color.B))) / 0.255 / c.Fuzziness);
                    if (w <= 0) continue;
                    bmp.SetPixel(x, y, FromHsl(p.GetHue() + Hue / 100.0 * w, Clamp(p.GetSaturation() * (1 + Saturation / 100.0 * w)),
                                               Clamp(p.GetBrightness() + Brightness / 100.0 * w), p.A));
                }
            image.Bitmap = bmp;
        }

        static double Clamp(double v) => Math.Max(0, Math.Min(1, v));

        static System.Drawing.Color FromHsl(double h, double s, double l, int a)
        {
            h = (h % 360 + 360) % 360 / 60;
            double c = (1 - Math.Abs(2 * l - 1)) * s, x = c * (1 - Math.Abs(h % 2 - 1)), m = l - c / 2;
            double r = 0, g = 0, b = 0;
            switch ((int)h) { case 0: r = c; g = x; break; case 1: r = x; g = c; break; case 2: g = c; b = x; break;
                              case 3: g = x; b = c; break; case 4: r = x; b = c; break; default: r = c; b = x; break; }
            return System.Drawing.Color.FromArgb(a, (int)Math.Round((r + m) * 255), (int)Math.Round((g + m) * 255), (int)Math.Round((b + m) * 255));
        }
    }
}
