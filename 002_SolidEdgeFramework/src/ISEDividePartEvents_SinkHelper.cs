using System.Runtime.InteropServices;

namespace SolidEdgeFramework
{
    /// <summary>
    /// No class interface is generated, so COM sees this sink only through the event interface.
    /// </summary>
    [ClassInterface(ClassInterfaceType.None)]
    [TypeLibType(TypeLibTypeFlags.FHidden)]
    public sealed class ISEDividePartEvents_SinkHelper : ISEDividePartEvents
    {
        /// <summary>
        /// Remains zero until the provider stores the cookie that Advise returns.
        /// </summary>
        public int m_dwCookie;

        /// <summary>
        /// The source invokes every method on each advised sink, but each sink has one delegate
        /// set. The two null ones make those events no-ops here.
        /// </summary>
        public ISEDividePartEvents_AfterDividePartDocumentCreatedEventHandler m_AfterDividePartDocumentCreatedDelegate;
        public void AfterDividePartDocumentCreated(object documentDispatch)
        {
            if (m_AfterDividePartDocumentCreatedDelegate != null)
                m_AfterDividePartDocumentCreatedDelegate(documentDispatch);
        }

        public ISEDividePartEvents_AfterDividePartDocumentRenamedEventHandler m_AfterDividePartDocumentRenamedDelegate;
        public void AfterDividePartDocumentRenamed(object documentDispatch, string bstrOldName)
        {
            if (m_AfterDividePartDocumentRenamedDelegate != null)
                m_AfterDividePartDocumentRenamedDelegate(documentDispatch, bstrOldName);
        }

        public ISEDividePartEvents_BeforeDividePartDocumentDeletedEventHandler m_BeforeDividePartDocumentDeletedDelegate;
        public void BeforeDividePartDocumentDeleted(object documentDispatch)
        {
            if (m_BeforeDividePartDocumentDeletedDelegate != null)
                m_BeforeDividePartDocumentDeletedDelegate(documentDispatch);
        }

        internal ISEDividePartEvents_SinkHelper()
        {
            m_dwCookie = 0;
            m_AfterDividePartDocumentCreatedDelegate = null;
            m_AfterDividePartDocumentRenamedDelegate = null;
            m_BeforeDividePartDocumentDeletedDelegate = null;
        }
    }
}
