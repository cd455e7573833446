/*
 * Receives add-in page callbacks from a COM event source and forwards each one to its own delegate
 * field, skipping any whose delegate is null. The constructor starts the cookie at zero and all
 * three delegates at null, so every callback is ignored until they are assigned.
 */
#pragma warning restore 1591

namespace SolidEdgeFramework
{
	[global::System.Runtime.InteropServices.ClassInterface(
		global::System.Runtime.InteropServices.ClassInterfaceType.None)]
	[global::System.Runtime.InteropServices.TypeLibType(
		global::System.Runtime.InteropServices.TypeLibTypeFlags.FHidden)]

	public sealed class ISEAddInEdgeBarEvents_SinkHelper : global::SolidEdgeFramework.ISEAddInEdgeBarEvents
	{
		public global::SolidEdgeFramework.ISEAddInEdgeBarEvents_AddPageEventHandler m_AddPageDelegate;
		public global::SolidEdgeFramework.ISEAddInEdgeBarEvents_RemovePageEventHandler m_RemovePageDelegate;
		public global::SolidEdgeFramework.ISEAddInEdgeBarEvents_IsPageDisplayableEventHandler m_IsPageDisplayableDelegate;

		public int m_dwCookie;

		public void AddPage(object a)
		{
			if (this.m_AddPageDelegate != null)
			{
				this.m_AddPageDelegate(a);
			}
		}

		public void RemovePage(object a)
		{
			if (this.m_RemovePageDelegate != null)
			{
				this.m_RemovePageDelegate(a);
			}
		}

		public void IsPageDisplayable(object a, string b, ref bool c)
		{
			if (this.m_IsPageDisplayableDelegate != null)
			{
				// The ref flag goes to the handler as out, so a handler must set it; with no
				// handler the caller's value of c returns unchanged.
				this.m_IsPageDisplayableDelegate(a, b, out c);
			}
		}

		internal ISEAddInEdgeBarEvents_SinkHelper()
		{
			this.m_dwCookie = 0;
			this.m_AddPageDelegate = null;
			this.m_RemovePageDelegate = null;
			this.m_IsPageDisplayableDelegate = null;
		}
	}
}
#pragma warning restore 1591
