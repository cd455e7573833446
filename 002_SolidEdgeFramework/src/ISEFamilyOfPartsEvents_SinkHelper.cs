/*
 * Receives family-of-parts events from COM as an advised sink and forwards each call to the
 * matching delegate field when that field is set. The provider sets the cookie and exactly one
 * delegate on each instance.
 */
using System.Runtime.InteropServices;

namespace SolidEdgeFramework
{
    /// <summary>
    /// ClassInterfaceType.None generates no class interface, so COM reaches this object only
    /// through the event interface it implements.
    /// </summary>
    [ClassInterface(ClassInterfaceType.None)]
    [TypeLibType(TypeLibTypeFlags.FHidden)]
    public sealed class ISEFamilyOfPartsEvents_SinkHelper : ISEFamilyOfPartsEvents
    {
        /// <summary>
        /// Cookie from Advise, which the provider hands back to Unadvise when this sink is removed.
        /// </summary>
        public int m_dwCookie;

        public ISEFamilyOfPartsEvents_AfterMemberDocumentCreatedEventHandler m_AfterMemberDocumentCreatedDelegate;
        public void AfterMemberDocumentCreated(object documentDispatch)
        {
            // Only one slot is filled per sink, so the events this sink was not made for arrive
            // with a null delegate and are ignored.
            if (m_AfterMemberDocumentCreatedDelegate != null)
                m_AfterMemberDocumentCreatedDelegate(documentDispatch);
        }

        public ISEFamilyOfPartsEvents_AfterMemberDocumentRenamedEventHandler m_AfterMemberDocumentRenamedDelegate;
        public void AfterMemberDocumentRenamed(object documentDispatch, string bstrOldName)
        {
            if (m_AfterMemberDocumentRenamedDelegate != null)
                m_AfterMemberDocumentRenamedDelegate(documentDispatch, bstrOldName);
        }

        public ISEFamilyOfPartsEvents_BeforeMemberDocumentDeletedEventHandler m_BeforeMemberDocumentDeletedDelegate;
        public void BeforeMemberDocumentDeleted(object documentDispatch)
        {
            if (m_BeforeMemberDocumentDeletedDelegate != null)
                m_BeforeMemberDocumentDeletedDelegate(documentDispatch);
        }

        internal ISEFamilyOfPartsEvents_SinkHelper()
        {
            m_dwCookie = 0;
            m_AfterMemberDocumentCreatedDelegate = null;
            m_AfterMemberDocumentRenamedDelegate = null;
            m_BeforeMemberDocumentDeletedDelegate = null;
        }
    }
}
