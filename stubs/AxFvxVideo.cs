// Stand-in for the imaging library's camera control; the camera is a device, so this one "sees"
// a BMP file. Its config file (*.con) is a text file whose first line names that BMP, relative to
// the .con file's folder or absolute. Every grab reads the BMP again.
using System;
using System.IO;
using FvxStubs;
using FVXCOMIMAGELib;

namespace AxFVXCOMVIDEOLib
{
    public class AxFvxVideo : FvxControl
    {
        public const int ErrConfig = 4001;
        public const int ErrFrame = 4002;
        public const int ErrNotOpen = 4003;

        private string m_bitmapPath;
        private FvxImageData m_frame;

        public string VideoConfFile { get; set; }

        public void OpenDevice()
        {
            m_bitmapPath = null;
            string line;
            try
            {
                line = File.ReadAllLines(VideoConfFile)[0].Trim();
            }
            catch (Exception e)
            {
                throw Fail(ErrConfig, "OpenDevice: " + e.Message);
            }
            string path = Path.Combine(Path.GetDirectoryName(Path.GetFullPath(VideoConfFile)), line);
            ReadFrame(path, "OpenDevice");
            m_bitmapPath = path;
            Ok();
        }

        public void CloseDevice()
        {
            m_bitmapPath = null;
            Ok();
        }

        // Makes img an 8-bit gray image of the frame's size.
        public void ChangeImageSize(object img)
        {
            FvxImageData image = (FvxImageData)img;
            CheckOpen("ChangeImageSize");
            image.Reshape(m_frame.Width, m_frame.Height);
            image.Type = FVXIMAGE_IMAGE_TYPE.FVXIMAGE_GRAY;
            image.Bpp = 8;
            Ok();
        }

        public void GrabSync(object img)
        {
            CheckOpen("GrabSync");
            ReadFrame(m_bitmapPath, "GrabSync");
            m_frame.CopyTo((FvxImageData)img);
            Ok();
        }

        private void CheckOpen(string call)
        {
            if (m_bitmapPath == null) throw Fail(ErrNotOpen, call + ": the device is not open");
        }

        private void ReadFrame(string path, string call)
        {
            FvxImageData frame = new FvxImageData();
            try
            {
                Bmp.Read(path, frame);
            }
            catch (Exception e)
            {
                throw Fail(ErrFrame, call + ": " + e.Message);
            }
            frame.Type = FVXIMAGE_IMAGE_TYPE.FVXIMAGE_GRAY;
            frame.Bpp = 8;
            m_frame = frame;
        }
    }
}
