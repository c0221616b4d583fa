// Stand-in for the imaging library's image conversion control: fixed-level binarization.
using FvxStubs;
using FVXCOMIMAGELib;

namespace AxFVXCOMCHANGEIMAGELib
{
    public class AxFvxChangeImage : FvxControl
    {
        // dst becomes the 1-bit image of src: white where src >= level, black elsewhere.
        public void FixedLevel(object src, object dst, int level)
        {
            FvxImageData s = (FvxImageData)src;
            FvxImageData d = (FvxImageData)dst;
            byte[] pixels = new byte[s.Pixels.Length];
            for (int i = 0; i < pixels.Length; i++)
                pixels[i] = s.Pixels[i] >= level ? (byte)255 : (byte)0;
            d.Type = FVXIMAGE_IMAGE_TYPE.FVXIMAGE_GRAY;
            d.Width = s.Width;
            d.Height = s.Height;
            d.Bpp = 1;
            d.Pixels = pixels;
            Ok();
        }
    }
}
