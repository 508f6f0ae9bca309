using System;
using System.Runtime.InteropServices;

namespace TorvaLix
{
    /// <summary>
    /// Events side of the coclass. Memberless: the provider exposes add_/remove_ methods, not
    /// event accessors, so no event is declared here.
    /// </summary>
    [ComVisible(false)]
    public interface IMivolixFPHostControlEvents_Event
    {
    }

    /// <summary>
    /// The coclass interface: the default interface plus its events.
    /// </summary>
    [Guid("04D31B58-5E5C-4AAC-B57F-16856940D60D")]
    [CoClass(typeof(MivolixFPHostControlClass))]
    [ComImport]
    public interface MivolixFPHostControl : IMivolixFPHostControl, IMivolixFPHostControlEvents_Event
    {
    }

    internal sealed partial class IMivolixFPHostControlEvents_EventProvider
    {
        ~IMivolixFPHostControlEvents_EventProvider()
        {
            // Unadvises every sink still registered and releases the connection point.
            try
            {
                if (m_ConnectionPoint != null)
                {
                    foreach (IMivolixFPHostControlEvents_SinkHelper sink in m_aEventSinkHelpers)
                        m_ConnectionPoint.Unadvise(sink.m_dwCookie);
                    Marshal.ReleaseComObject(m_ConnectionPoint);
                }
            }
            catch (Exception)
            {
            }
            m_ConnectionPoint = null;
            m_aEventSinkHelpers = null;
        }
    }
}
