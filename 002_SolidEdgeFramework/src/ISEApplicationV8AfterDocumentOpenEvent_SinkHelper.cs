#pragma warning disable CS1591

namespace SolidEdgeFramework
{
    using System.Runtime.InteropServices;

    /// <summary>
    /// This class is used to wrap the given events of the corresponding C++ interface and allow
    /// the user to hook up the appropriate methods and start receiving events. This class maintains the
    /// cookie return by [IConnectionPoint->Advise]
    ///
    /// This class is meant only for COM event notification and if any user has to support this interface on
    /// an Native ATL or any COM based implementation, that object is expected to call these methods on Event interfaces.
    ///
    /// </summary>

    [ClassInterface(ClassInterfaceType.None)]
    [TypeLibType(TypeLibTypeFlags.FHidden)]
    public sealed class ISEApplicationV8AfterDocumentOpenEvent_SinkHelper :
        //  The SinkHelper implements the actual _Event interface.
        global::SolidEdgeFramework.ISEApplicationV8AfterDocumentOpenEvent
    {
        /// <summary>
        /// Cookie from IConnectionPoint.Advise, used later to Unadvise. It stays 0 until the
        /// provider sets it.
        /// </summary>
        public int m_dwCookie;

        public ISEApplicationV8AfterDocumentOpenEvent_AfterDocumentOpenEventHandler m_AfterDocumentOpenDelegate;

        public void AfterDocumentOpen(object Document)
        {
            // A null delegate makes the call a no-op, which also covers events arriving between
            // Advise and the delegate being set.
            if (m_AfterDocumentOpenDelegate != null)
            {
                m_AfterDocumentOpenDelegate(Document);
                return;
            }
            //  Method not implemented
        }

        internal ISEApplicationV8AfterDocumentOpenEvent_SinkHelper()
        {
            m_dwCookie = 0;
            m_AfterDocumentOpenDelegate = null;
        }
    }
}
#pragma warning restore CS1591
