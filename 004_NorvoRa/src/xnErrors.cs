using System;
using System.Runtime.InteropServices;

namespace NorvoRa
{
    /// <summary>The coclass interface: what a .NET caller names to create xnErrorsClass.</summary>
    [ComImport]
    [Guid("DCAB2543-E691-4D33-879D-BA5BA2D9BE07")]
    [CoClass(typeof(xnErrorsClass))]
    public interface xnErrors : _xnErrors, __xnErrors_Event
    {
    }

    /// <summary>The managed form of __xnErrors, joined to it through __xnErrors_EventProvider.</summary>
    [ComEventInterface(typeof(__xnErrors), typeof(__xnErrors_EventProvider))]
    [ComVisible(false)]
    [TypeLibType(TypeLibTypeFlags.FHidden)]
    public interface __xnErrors_Event
    {
        event __xnErrors_OnErrorEventHandler OnError;
    }

    internal sealed partial class __xnErrors_EventProvider
    {
        event __xnErrors_OnErrorEventHandler __xnErrors_Event.OnError
        {
            add { this.add_OnError(value); }
            remove { this.remove_OnError(value); }
        }

        /// <summary>Unadvises each sink still held and releases the connection point.</summary>
        private void Finalize()
        {
            lock (this)
            {
                if (this.m_ConnectionPoint == null)
                {
                    return;
                }
                try
                {
                    foreach (__xnErrors_SinkHelper sink in this.m_aEventSinkHelpers)
                    {
                        this.m_ConnectionPoint.Unadvise(sink.m_dwCookie);
                    }
                    Marshal.ReleaseComObject(this.m_ConnectionPoint);
                }
                catch (Exception)
                {
                }
                this.m_ConnectionPoint = null;
                this.m_aEventSinkHelpers = null;
            }
        }
    }
}
