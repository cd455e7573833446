/*
 * Bridges window-procedure callbacks from a COM connection point to .NET delegates. Subscribing to
 * WindowProc on the provider looks up the connection point on first use, then creates one sink
 * helper per handler, advises it and keeps it with its cookie in a list. Unsubscribing unadvises
 * the first helper holding an equal delegate. When that was the last helper, it also releases the
 * connection point, so the next subscribe starts over. Dispose and the finalizer pass the
 * remaining state to EventProviderFinalizer.UnadviseAll.
 */
#pragma warning restore 1591

namespace SolidEdgeFramework
{
	[global::System.Runtime.InteropServices.TypeLibType(
		global::System.Runtime.InteropServices.TypeLibTypeFlags.FHidden)]
	[global::System.Runtime.InteropServices.ClassInterface(
		global::System.Runtime.InteropServices.ClassInterfaceType.None)]

	public sealed class DISECommandWindowEvents_SinkHelper : global::SolidEdgeFramework.DISECommandWindowEvents
	{
		/// <summary>
		/// Handler this sink forwards to; the provider sets it only after Advise returns, and a
		/// call that arrives while it is null is dropped.
		/// </summary>
		public global::SolidEdgeFramework.DISECommandWindowEvents_WindowProcEventHandler m_WindowProcDelegate;

		public int m_dwCookie;

		public void WindowProc(object a, object b, int c, int d, int e, ref int f)
		{
			if (this.m_WindowProcDelegate != null)
			{
				// The ref argument is passed on as out, so a handler must assign f; with no
				// handler the caller's value returns untouched.
				this.m_WindowProcDelegate(a, b, c, d, e, out f);
			}
		}

		internal DISECommandWindowEvents_SinkHelper()
		{
			this.m_dwCookie = 0;
			this.m_WindowProcDelegate = null;
		}
	}

	internal sealed partial class DISECommandWindowEvents_EventProvider : 
		global::SolidEdgeFramework.DISECommandWindowEvents_Event, 
		global::System.IDisposable
	{
		private global::System.Runtime.InteropServices.ComTypes.IConnectionPointContainer m_ConnectionPointContainer;

		private global::System.Collections.ArrayList m_aEventSinkHelpers;

		private global::System.Runtime.InteropServices.ComTypes.IConnectionPoint m_ConnectionPoint;

		private void Init()
		{
			global::System.Runtime.InteropServices.ComTypes.IConnectionPoint pCP = null;
			global::System.Guid g;
			// Interface ID given to FindConnectionPoint to pick the event source inside the
			// container.
			g = new System.Guid(new System.Byte[] { 69, 222, 119, 59, 
				62, 107, 209, 17, 145, 
				158, 8, 0, 54, 1, 
				190, 33 });
			this.m_ConnectionPointContainer.FindConnectionPoint(ref g, out pCP);
			this.m_ConnectionPoint = pCP;
			this.m_aEventSinkHelpers = new global::System.Collections.ArrayList();
		}

		public event global::SolidEdgeFramework.DISECommandWindowEvents_WindowProcEventHandler WindowProc
		{
			add
			{
				global::System.Threading.Monitor.Enter(this);
				try
				{
					if (this.m_ConnectionPoint == null)
					{
						this.Init();
					}
					global::SolidEdgeFramework.DISECommandWindowEvents_SinkHelper sh = new global::SolidEdgeFramework.DISECommandWindowEvents_SinkHelper();
					global::System.Int32 dwCookie = ((global::System.Int32)(0));
					this.m_ConnectionPoint.Advise(sh, out dwCookie);
					sh.m_dwCookie = dwCookie;
					sh.m_WindowProcDelegate = value;
					this.m_aEventSinkHelpers.Add(sh);
				}
				finally
				{
					global::System.Threading.Monitor.Exit(this);
				}
			}
			remove
			{
				global::System.Threading.Monitor.Enter(this);
				try
				{
					if (this.m_aEventSinkHelpers != null)
					{
						global::System.Int32 count = this.m_aEventSinkHelpers.Count;
						global::System.Int32 i = 0;
						if (0 < count)
						{
							{
								do
								{
									global::SolidEdgeFramework.DISECommandWindowEvents_SinkHelper sh = (global::SolidEdgeFramework.DISECommandWindowEvents_SinkHelper)(this.m_aEventSinkHelpers[i]);
									if (sh.m_WindowProcDelegate != null && sh.m_WindowProcDelegate.Equals(value) == true)
									{
										this.m_aEventSinkHelpers.RemoveAt(i);
										this.m_ConnectionPoint.Unadvise(sh.m_dwCookie);
										// count was read before RemoveAt, so 1 < count means other
										// helpers remain: with 3 helpers and a match at index 1,
										// two stay listed and the connection point is kept.
										if (1 < count)
										{
											break;
										}
										// The list held only this helper, so the connection point
										// is released and both fields nulled; the next add reruns
										// Init, and a remove before then does nothing.
										global::System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
										this.m_ConnectionPoint = null;
										this.m_aEventSinkHelpers = null;
										break;
									}
									i = i + 1;
								}
								while (i < count);
							}
						}
					}
				}
				finally
				{
					global::System.Threading.Monitor.Exit(this);
				}
			}
		}

		public DISECommandWindowEvents_EventProvider(object container)
		{
			this.m_ConnectionPointContainer = ((global::System.Runtime.InteropServices.ComTypes.IConnectionPointContainer)(container));
		}

		public void Dispose()
		{
			// Reflection dispatches virtually to this class's finalizer, so Dispose runs the same
			// cleanup now; SuppressFinalize keeps the GC from repeating it.
			typeof(object).GetMethod("Finalize", global::System.Reflection.BindingFlags.Instance | global::System.Reflection.BindingFlags.NonPublic).Invoke(this, null);
			global::System.GC.SuppressFinalize(this);
		}

		~DISECommandWindowEvents_EventProvider()
		{
			EventProviderFinalizer.UnadviseAll(this, ref m_ConnectionPoint, ref m_aEventSinkHelpers, sinkHelper => ((DISECommandWindowEvents_SinkHelper)sinkHelper).m_dwCookie);
		}
	}
}
