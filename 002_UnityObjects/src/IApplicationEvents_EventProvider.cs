namespace UnityObjects
{
    using System.Runtime.InteropServices;

    internal sealed partial class IApplicationEvents_EventProvider
    {
        /// <summary>
        /// Detaches every sink still advised and releases the connection point; Dispose calls it.
        /// </summary>
        public void Finalize()
        {
            if (this.m_ConnectionPoint == null)
                return;
            foreach (IApplicationEvents_SinkHelper sink in this.m_aEventSinkHelpers)
                this.m_ConnectionPoint.Unadvise(sink.m_dwCookie);
            Marshal.ReleaseComObject(this.m_ConnectionPoint);
        }
    }
}
