// Stand-in for the imaging library's timer control.
using System.Diagnostics;

namespace AxFVXCOMPERFORMANCECOUNTERLib
{
    public class AxFvxPerformanceCounter : FvxStubs.FvxControl
    {
        private readonly Stopwatch m_watch = new Stopwatch();

        public void StartCount()
        {
            m_watch.Restart();
        }

        // Gives the milliseconds since StartCount.
        public void StopCount(ref double ms)
        {
            ms = m_watch.Elapsed.TotalMilliseconds;
        }
    }
}
