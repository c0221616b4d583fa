// Stand-in for the common part of the imaging library's ActiveX controls: a plain Control that
// takes the designer's OcxState (ignored, null accepted) and keeps the last call's error code.
using System.ComponentModel;
using System.Runtime.InteropServices;
using System.Windows.Forms;

namespace FvxStubs
{
    public class FvxControl : Control, ISupportInitialize
    {
        protected int m_errCode;

        // Hidden at run time, as the library's non-visual controls are; the display shows itself.
        public FvxControl()
        {
            Visible = false;
        }

        public AxHost.State OcxState { get; set; }

        public void BeginInit() { }

        public void EndInit() { }

        // Gives the code of the last call: 0 after a success.
        public void GetErrReport(ref int code)
        {
            code = m_errCode;
        }

        protected void Ok()
        {
            m_errCode = 0;
        }

        protected COMException Fail(int code, string message)
        {
            m_errCode = code;
            return new COMException(message + " (" + code + ")", unchecked((int)0x80004005));
        }
    }
}
