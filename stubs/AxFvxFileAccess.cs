// Stand-in for the imaging library's file access control: BMP files in and out of an image.
using System;
using FvxStubs;
using FVXCOMIMAGELib;

namespace AxFVXCOMFILEACCESSLib
{
    public class AxFvxFileAccess : FvxControl
    {
        public const int ErrLoad = 2001;
        public const int ErrSave = 2002;

        public string FilePath { get; set; }

        public void LoadBitmap(object img)
        {
            try
            {
                Bmp.Read(FilePath, (FvxImageData)img);
            }
            catch (Exception e)
            {
                throw Fail(ErrLoad, "LoadBitmap: " + e.Message);
            }
            Ok();
        }

        public void SaveBitmap(object img)
        {
            FvxImageData image = (FvxImageData)img;
            try
            {
                if (image.Pixels.Length == 0) throw new InvalidOperationException("no image");
                Bmp.Write(FilePath, image);
            }
            catch (Exception e)
            {
                throw Fail(ErrSave, "SaveBitmap: " + e.Message);
            }
            Ok();
        }
    }
}
