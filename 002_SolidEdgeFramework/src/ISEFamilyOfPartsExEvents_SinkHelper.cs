/*
 * Acts as the COM-facing sink for the extended family-of-parts events, forwarding each incoming
 * call to the delegate field for that event when it is set. The provider gives each instance one
 * cookie and one handler.
 */
using System.Runtime.InteropServices;

namespace SolidEdgeFramework
{
    /// <summary>
    /// With no class interface generated, COM sees only the implemented event interface, and
    /// FHidden keeps the type out of type-library browsing.
    /// </summary>
    [ClassInterface(ClassInterfaceType.None)]
    [TypeLibType(TypeLibTypeFlags.FHidden)]
    public sealed class ISEFamilyOfPartsExEvents_SinkHelper : ISEFamilyOfPartsExEvents
    {
        /// <summary>
        /// Set by the provider from Advise and read back for Unadvise.
        /// </summary>
        public int m_dwCookie;

        public ISEFamilyOfPartsExEvents_AfterMemberDocumentCreatedEventHandler m_AfterMemberDocumentCreatedDelegate;
        public void AfterMemberDocumentCreated(object documentDispatch, bool pairsAreStored)
        {
            // Passes the document and the pairsAreStored flag through unchanged. Sinks made for
            // other events leave this delegate null and ignore the call.
            if (m_AfterMemberDocumentCreatedDelegate != null)
                m_AfterMemberDocumentCreatedDelegate(documentDispatch, pairsAreStored);
        }

        public ISEFamilyOfPartsExEvents_AfterMemberDocumentRenamedEventHandler m_AfterMemberDocumentRenamedDelegate;
        public void AfterMemberDocumentRenamed(object documentDispatch, string bstrOldName)
        {
            if (m_AfterMemberDocumentRenamedDelegate != null)
                m_AfterMemberDocumentRenamedDelegate(documentDispatch, bstrOldName);
        }

        public ISEFamilyOfPartsExEvents_BeforeMemberDocumentDeletedEventHandler m_BeforeMemberDocumentDeletedDelegate;
        public void BeforeMemberDocumentDeleted(object documentDispatch)
        {
            if (m_BeforeMemberDocumentDeletedDelegate != null)
                m_BeforeMemberDocumentDeletedDelegate(documentDispatch);
        }

        internal ISEFamilyOfPartsExEvents_SinkHelper()
        {
            m_dwCookie = 0;
            m_AfterMemberDocumentCreatedDelegate = null;
            m_AfterMemberDocumentRenamedDelegate = null;
            m_BeforeMemberDocumentDeletedDelegate = null;
        }
    }
}
