/*
 * Receives the three feature library document events through ISEFeatureLibraryEvents and forwards
 * each to its own public delegate field, doing nothing when that field is null. The internal
 * constructor starts the sink with cookie 0 and all three delegates null.
 */
using System.Runtime.InteropServices;

namespace SolidEdgeFramework
{
    /// <summary>
    /// Each method forwards to its delegate when one is set; a sink carries only one.
    /// </summary>
    [ClassInterface(ClassInterfaceType.None)]
    [TypeLibType(TypeLibTypeFlags.FHidden)]
    public sealed class ISEFeatureLibraryEvents_SinkHelper : ISEFeatureLibraryEvents
    {
        /// <summary>
        /// Only the constructor writes this, setting it to 0; any other value comes from outside
        /// code.
        /// </summary>
        public int m_dwCookie;

        public ISEFeatureLibraryEvents_AfterFeatureLibraryDocumentCreatedEventHandler m_AfterFeatureLibraryDocumentCreatedDelegate;
        public void AfterFeatureLibraryDocumentCreated(object documentDispatch)
        {
            if (m_AfterFeatureLibraryDocumentCreatedDelegate != null)
                m_AfterFeatureLibraryDocumentCreatedDelegate(documentDispatch);
        }

        public ISEFeatureLibraryEvents_AfterFeatureLibraryDocumentRenamedEventHandler m_AfterFeatureLibraryDocumentRenamedDelegate;
        public void AfterFeatureLibraryDocumentRenamed(object documentDispatch, string bstrOldName)
        {
            // The rename event passes the document and its old name to the delegate, in that
            // order, with neither one checked.
            if (m_AfterFeatureLibraryDocumentRenamedDelegate != null)
                m_AfterFeatureLibraryDocumentRenamedDelegate(documentDispatch, bstrOldName);
        }

        public ISEFeatureLibraryEvents_AfterFeatureLibraryDocumentDeletedEventHandler m_AfterFeatureLibraryDocumentDeletedDelegate;
        public void AfterFeatureLibraryDocumentDeleted(object documentDispatch)
        {
            if (m_AfterFeatureLibraryDocumentDeletedDelegate != null)
                m_AfterFeatureLibraryDocumentDeletedDelegate(documentDispatch);
        }

        /// <summary>
        /// Internal, so only this assembly can create the sink.
        /// </summary>
        internal ISEFeatureLibraryEvents_SinkHelper()
        {
            m_dwCookie = 0;
            m_AfterFeatureLibraryDocumentCreatedDelegate = null;
            m_AfterFeatureLibraryDocumentRenamedDelegate = null;
            m_AfterFeatureLibraryDocumentDeletedDelegate = null;
        }
    }
}
