// Stand-in for the imaging library's image buffer control (AxFVXCOMIMAGELib.AxFvxImage) and its
// image type (FVXCOMIMAGELib): one byte a pixel, binary images hold 0 (black) or 255 (white).
using System;
using System.Drawing;
using System.Drawing.Imaging;
using System.Runtime.InteropServices;

namespace FVXCOMIMAGELib
{
    public enum FVXIMAGE_IMAGE_TYPE
    {
        FVXIMAGE_GRAY = 0,
        FVXIMAGE_COLOR = 1
    }

    // The image that GetOcx hands to the other controls. Colour images keep their bit depth and
    // type, but their pixels are stored as gray levels.
    public class FvxImageData
    {
        public FVXIMAGE_IMAGE_TYPE Type;
        public int Width, Height, Bpp = 8;
        public byte[] Pixels = new byte[0];

        public void Reshape(int width, int height)
        {
            byte[] pixels = new byte[Math.Max(width, 0) * Math.Max(height, 0)];
            for (int y = 0; y < Math.Min(height, Height); y++)
                Array.Copy(Pixels, y * Width, pixels, y * width, Math.Min(width, Width));
            Width = Math.Max(width, 0);
            Height = Math.Max(height, 0);
            Pixels = pixels;
        }

        public void CopyTo(FvxImageData dst)
        {
            dst.Type = Type;
            dst.Width = Width;
            dst.Height = Height;
            dst.Bpp = Bpp;
            dst.Pixels = (byte[])Pixels.Clone();
        }

        // Renders the image at 1:1, binary as black and white. Null for an image with no pixels.
        public Bitmap ToBitmap()
        {
            if (Pixels.Length == 0) return null;
            Bitmap bmp = new Bitmap(Width, Height, PixelFormat.Format32bppArgb);
            BitmapData data = bmp.LockBits(new Rectangle(0, 0, Width, Height), ImageLockMode.WriteOnly, PixelFormat.Format32bppArgb);
            int[] row = new int[Width];
            for (int y = 0; y < Height; y++)
            {
                for (int x = 0; x < Width; x++)
                {
                    int v = Pixels[y * Width + x];
                    if (Bpp == 1 && v != 0) v = 255;
                    row[x] = unchecked((int)0xFF000000) | (v << 16) | (v << 8) | v;
                }
                Marshal.Copy(row, 0, data.Scan0 + y * data.Stride, Width);
            }
            bmp.UnlockBits(data);
            return bmp;
        }
    }
}

namespace AxFVXCOMIMAGELib
{
    using FVXCOMIMAGELib;

    public class AxFvxImage : FvxStubs.FvxControl
    {
        private readonly FvxImageData m_image = new FvxImageData();

        public object GetOcx()
        {
            return m_image;
        }

        public FVXIMAGE_IMAGE_TYPE ImageType
        {
            get { return m_image.Type; }
            set { m_image.Type = value; }
        }

        public int ImageWidth
        {
            get { return m_image.Width; }
            set { m_image.Reshape(value, m_image.Height); }
        }

        public int ImageHeight
        {
            get { return m_image.Height; }
            set { m_image.Reshape(m_image.Width, value); }
        }

        public int BitPerPixel
        {
            get { return m_image.Bpp; }
            set { m_image.Bpp = value; }
        }

        public void ClearImage()
        {
            Array.Clear(m_image.Pixels, 0, m_image.Pixels.Length);
        }

        public void CopyTo(object dst)
        {
            m_image.CopyTo((FvxImageData)dst);
        }
    }
}
