/*
 * Receives model recompute and feature change events through ISEModelRecomputeEvents and forwards
 * each call to the matching public delegate field when that field is non-null. The document-level
 * events pass one object, and the feature events pass the model and the feature in the order they
 * were received. BeforeModelIsDeleted passes only the model. The internal constructor leaves the
 * cookie at 0 and all six delegates null, so nothing is forwarded until outside code assigns a
 * field.
 */
using System.Runtime.InteropServices;

namespace SolidEdgeFramework
{
    /// <summary>
    /// Each method forwards to its delegate when one is set; a sink carries only one.
    /// </summary>
    [ClassInterface(ClassInterfaceType.None)]
    [TypeLibType(TypeLibTypeFlags.FHidden)]
    public sealed class ISEModelRecomputeEvents_SinkHelper : ISEModelRecomputeEvents
    {
        public int m_dwCookie;

        public ISEModelRecomputeEvents_BeforeRecomputeEventHandler m_BeforeRecomputeDelegate;
        public void BeforeRecompute(object Document)
        {
            // A null field makes the call return without effect. A combined delegate runs each
            // part in turn, and an exception stops the rest and reaches the caller.
            if (m_BeforeRecomputeDelegate != null)
                m_BeforeRecomputeDelegate(Document);
        }

        public ISEModelRecomputeEvents_AfterFeatureIsAddedEventHandler m_AfterFeatureIsAddedDelegate;
        public void AfterFeatureIsAdded(object Model, object Feature)
        {
            // Model comes first and Feature second, the same order the delegate receives them.
            if (m_AfterFeatureIsAddedDelegate != null)
                m_AfterFeatureIsAddedDelegate(Model, Feature);
        }

        public ISEModelRecomputeEvents_BeforeFeatureIsDeletedEventHandler m_BeforeFeatureIsDeletedDelegate;
        public void BeforeFeatureIsDeleted(object Model, object Feature)
        {
            if (m_BeforeFeatureIsDeletedDelegate != null)
                m_BeforeFeatureIsDeletedDelegate(Model, Feature);
        }

        public ISEModelRecomputeEvents_AfterFeatureIsModifiedEventHandler m_AfterFeatureIsModifiedDelegate;
        public void AfterFeatureIsModified(object Model, object Feature)
        {
            if (m_AfterFeatureIsModifiedDelegate != null)
                m_AfterFeatureIsModifiedDelegate(Model, Feature);
        }

        public ISEModelRecomputeEvents_AfterRecomputeEventHandler m_AfterRecomputeDelegate;
        public void AfterRecompute(object Document)
        {
            if (m_AfterRecomputeDelegate != null)
                m_AfterRecomputeDelegate(Document);
        }

        public ISEModelRecomputeEvents_BeforeModelIsDeletedEventHandler m_BeforeModelIsDeletedDelegate;
        public void BeforeModelIsDeleted(object Model)
        {
            if (m_BeforeModelIsDeletedDelegate != null)
                m_BeforeModelIsDeletedDelegate(Model);
        }

        /// <summary>
        /// Internal, so only this assembly creates the sink.
        /// </summary>
        internal ISEModelRecomputeEvents_SinkHelper()
        {
            m_dwCookie = 0;
            m_BeforeRecomputeDelegate = null;
            m_AfterFeatureIsAddedDelegate = null;
            m_BeforeFeatureIsDeletedDelegate = null;
            m_AfterFeatureIsModifiedDelegate = null;
            m_AfterRecomputeDelegate = null;
            m_BeforeModelIsDeletedDelegate = null;
        }
    }
}
