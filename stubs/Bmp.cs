// Part of the stand-in for the imaging library: reads and writes uncompressed BMP files for the
// file access control and the stand-in camera.
using System;
using System.IO;
using FVXCOMIMAGELib;

namespace FvxStubs
{
    public static class Bmp
    {
        // Reads a BMP file: 1 and 8 bits a pixel as gray, 4, 24 and 32 as colour (stored as gray).
        public static void Read(string path, FvxImageData img)
        {
            byte[] f = File.ReadAllBytes(path);
            if (f.Length < 54 || f[0] != 'B' || f[1] != 'M') throw new InvalidDataException("not a BMP file");
            int offset = BitConverter.ToInt32(f, 10);
            int headerSize = BitConverter.ToInt32(f, 14);
            int width = BitConverter.ToInt32(f, 18);
            int height = BitConverter.ToInt32(f, 22);
            int bpp = BitConverter.ToInt16(f, 28);
            int compression = BitConverter.ToInt32(f, 30);
            if (width <= 0 || height == 0 || compression != 0 || Array.IndexOf(new[] { 1, 4, 8, 24, 32 }, bpp) < 0)
                throw new InvalidDataException("unsupported BMP");
            bool bottomUp = height > 0;
            height = Math.Abs(height);
            int colors = BitConverter.ToInt32(f, 46);
            if (colors == 0 && bpp <= 8) colors = 1 << bpp;
            byte[] palette = new byte[bpp <= 8 ? colors : 0];
            for (int i = 0; i < palette.Length; i++)
            {
                int p = 14 + headerSize + 4 * i;
                palette[i] = Gray(f[p + 2], f[p + 1], f[p]);
            }
            int stride = (width * bpp + 31) / 32 * 4;
            if (offset + (long)stride * height > f.Length) throw new InvalidDataException("truncated BMP");
            byte[] pixels = new byte[width * height];
            for (int y = 0; y < height; y++)
            {
                int row = offset + (bottomUp ? height - 1 - y : y) * stride;
                for (int x = 0; x < width; x++)
                {
                    byte v;
                    if (bpp == 24 || bpp == 32)
                    {
                        int p = row + x * bpp / 8;
                        v = Gray(f[p + 2], f[p + 1], f[p]);
                    }
                    else
                    {
                        int bit = x * bpp;
                        int index = (f[row + bit / 8] >> (8 - bpp - bit % 8)) & ((1 << bpp) - 1);
                        v = index < palette.Length ? palette[index] : (byte)0;
                        if (bpp == 1) v = v >= 128 ? (byte)255 : (byte)0;
                    }
                    pixels[y * width + x] = v;
                }
            }
            img.Type = bpp <= 8 && bpp != 4 ? FVXIMAGE_IMAGE_TYPE.FVXIMAGE_GRAY : FVXIMAGE_IMAGE_TYPE.FVXIMAGE_COLOR;
            img.Width = width;
            img.Height = height;
            img.Bpp = bpp;
            img.Pixels = pixels;
        }

        // Writes a 1-bit image as 1-bit black and white, anything else as 8-bit with a gray palette.
        public static void Write(string path, FvxImageData img)
        {
            int bpp = img.Bpp == 1 ? 1 : 8;
            int colors = 1 << bpp;
            int stride = (img.Width * bpp + 31) / 32 * 4;
            int offset = 54 + 4 * colors;
            byte[] f = new byte[offset + stride * img.Height];
            f[0] = (byte)'B';
            f[1] = (byte)'M';
            BitConverter.GetBytes(f.Length).CopyTo(f, 2);
            BitConverter.GetBytes(offset).CopyTo(f, 10);
            BitConverter.GetBytes(40).CopyTo(f, 14);
            BitConverter.GetBytes(img.Width).CopyTo(f, 18);
            BitConverter.GetBytes(img.Height).CopyTo(f, 22);
            BitConverter.GetBytes((short)1).CopyTo(f, 26);
            BitConverter.GetBytes((short)bpp).CopyTo(f, 28);
            BitConverter.GetBytes(colors).CopyTo(f, 46);
            for (int i = 0; i < colors; i++)
            {
                byte v = (byte)(bpp == 1 ? i * 255 : i);
                f[54 + 4 * i] = f[55 + 4 * i] = f[56 + 4 * i] = v;
            }
            for (int y = 0; y < img.Height; y++)
            {
                int row = offset + (img.Height - 1 - y) * stride;
                for (int x = 0; x < img.Width; x++)
                {
                    byte v = img.Pixels[y * img.Width + x];
                    if (bpp == 8) f[row + x] = v;
                    else if (v != 0) f[row + x / 8] |= (byte)(0x80 >> (x % 8));
                }
            }
            File.WriteAllBytes(path, f);
        }

        private static byte Gray(byte r, byte g, byte b)
        {
            return (byte)((r * 299 + g * 587 + b * 114 + 500) / 1000);
        }
    }
}
