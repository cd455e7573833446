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

    [TypeLibType(TypeLibTypeFlags.FHidden)]
    [ClassInterface(ClassInterfaceType.None)]
    public sealed class ISEFileUIEvents_SinkHelper :
        //  The SinkHelper implements the actual _Event interface.
        global::SolidEdgeFramework.ISEFileUIEvents
    {
        /// <summary>
        /// Holds the Advise cookie and stays 0 until it is set after Advise.
        /// </summary>
        public int m_dwCookie;

        public ISEFileUIEvents_OnFileOpenUIEventHandler m_OnFileOpenUIDelegate;

        /// <summary>
        /// Cancel and NextCommand are passed to the delegate as out, so a handler must assign both
        /// and cannot read what the caller sent. With no delegate they return unchanged.
        /// </summary>
        public void OnFileOpenUI(ref string Cancel, ref string NextCommand)
        {
            if (m_OnFileOpenUIDelegate != null)
            {
                m_OnFileOpenUIDelegate(out Cancel, out NextCommand);
                return;
            }
            //  Method not implemented
        }

        public ISEFileUIEvents_OnFileSaveAsUIEventHandler m_OnFileSaveAsUIDelegate;

        public void OnFileSaveAsUI(ref string Cancel, ref string NextCommand)
        {
            if (m_OnFileSaveAsUIDelegate != null)
            {
                m_OnFileSaveAsUIDelegate(out Cancel, out NextCommand);
                return;
            }
            //  Method not implemented
        }

        public ISEFileUIEvents_OnFileNewUIEventHandler m_OnFileNewUIDelegate;

        public void OnFileNewUI(ref string Cancel, ref string NextCommand)
        {
            if (m_OnFileNewUIDelegate != null)
            {
                m_OnFileNewUIDelegate(out Cancel, out NextCommand);
                return;
            }
            //  Method not implemented
        }

        public ISEFileUIEvents_OnFileSaveAsImageUIEventHandler m_OnFileSaveAsImageUIDelegate;

        /// <summary>
        /// Width, Height and ImageQualityType go by ref, so the handler sees the incoming values
        /// and may change them. Cancel and NextCommand must be assigned.
        /// </summary>
        public void OnFileSaveAsImageUI(ref string Cancel, ref string NextCommand, ref int Width, ref int Height, ref SeImageQualityType ImageQualityType)
        {
            if (m_OnFileSaveAsImageUIDelegate != null)
            {
                m_OnFileSaveAsImageUIDelegate(out Cancel, out NextCommand, ref Width, ref Height, ref ImageQualityType);
                return;
            }
            //  Method not implemented
        }

        public ISEFileUIEvents_OnPlacePartUIEventHandler m_OnPlacePartUIDelegate;

        public void OnPlacePartUI(ref string Cancel, ref string NextCommand)
        {
            if (m_OnPlacePartUIDelegate != null)
            {
                m_OnPlacePartUIDelegate(out Cancel, out NextCommand);
                return;
            }
            //  Method not implemented
        }

        public ISEFileUIEvents_OnCreateInPlacePartUIEventHandler m_OnCreateInPlacePartUIDelegate;

        /// <summary>
        /// All three values are out for the handler, so FullDocName must be set by it as well.
        /// </summary>
        public void OnCreateInPlacePartUI(ref string Cancel, ref string NextCommand, ref string FullDocName)
        {
            if (m_OnCreateInPlacePartUIDelegate != null)
            {
                m_OnCreateInPlacePartUIDelegate(out Cancel, out NextCommand, out FullDocName);
                return;
            }
            //  Method not implemented
        }

        /// <summary>
        /// Each delegate stays null until one is assigned, and its event method is then a no-op.
        /// </summary>
        internal ISEFileUIEvents_SinkHelper()
        {
            m_dwCookie = 0;
            m_OnFileOpenUIDelegate = null;
            m_OnFileSaveAsUIDelegate = null;
            m_OnFileNewUIDelegate = null;
            m_OnFileSaveAsImageUIDelegate = null;
            m_OnPlacePartUIDelegate = null;
            m_OnCreateInPlacePartUIDelegate = null;
        }
    }
}
#pragma warning restore CS1591
