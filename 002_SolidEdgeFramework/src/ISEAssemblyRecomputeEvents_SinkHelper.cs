/*
 * Lets .NET code subscribe to five assembly recompute and change notifications raised through a
 * COM connection point. All five events on the provider share one connection point and one list of
 * sink helpers. Each add creates a new helper, advises it, stores the cookie and fills in only the
 * delegate field for that event. Each remove scans the list for the first helper whose field for
 * that event equals the given delegate. The connection point is looked up on the first add and
 * released when the list's last helper is removed, whichever events the helpers belonged to.
 */
#pragma warning restore 1591

namespace SolidEdgeFramework
{
	[global::System.Runtime.InteropServices.TypeLibType(
		global::System.Runtime.InteropServices.TypeLibTypeFlags.FHidden)]
	[global::System.Runtime.InteropServices.ClassInterface(
		global::System.Runtime.InteropServices.ClassInterfaceType.None)]

	public sealed class ISEAssemblyRecomputeEvents_SinkHelper : global::SolidEdgeFramework.ISEAssemblyRecomputeEvents
	{
		/// <summary>
		/// Only one of these five fields is set per helper, by the event it was created for; the
		/// source still calls every method on every advised helper, and the methods for the other
		/// four events find null and return.
		/// </summary>
		public global::SolidEdgeFramework.ISEAssemblyRecomputeEvents_BeforeRecomputeEventHandler m_BeforeRecomputeDelegate;
		public global::SolidEdgeFramework.ISEAssemblyRecomputeEvents_AfterRecomputeEventHandler m_AfterRecomputeDelegate;
		public global::SolidEdgeFramework.ISEAssemblyRecomputeEvents_AfterAddEventHandler m_AfterAddDelegate;
		public global::SolidEdgeFramework.ISEAssemblyRecomputeEvents_BeforeDeleteEventHandler m_BeforeDeleteDelegate;
		public global::SolidEdgeFramework.ISEAssemblyRecomputeEvents_AfterModifyEventHandler m_AfterModifyDelegate;

		/// <summary>
		/// Cookie from Advise; remove hands it back to Unadvise to detach this one helper.
		/// </summary>
		public int m_dwCookie;

		public void BeforeRecompute(object a)
		{
			if (this.m_BeforeRecomputeDelegate != null)
			{
				this.m_BeforeRecomputeDelegate(a);
			}
		}

		public void AfterRecompute(object a)
		{
			if (this.m_AfterRecomputeDelegate != null)
			{
				this.m_AfterRecomputeDelegate(a);
			}
		}

		public void AfterAdd(object a, object b, global::SolidEdgeFramework.ObjectType c)
		{
			if (this.m_AfterAddDelegate != null)
			{
				this.m_AfterAddDelegate(a, b, c);
			}
		}

		public void BeforeDelete(object a, object b, global::SolidEdgeFramework.ObjectType c)
		{
			if (this.m_BeforeDeleteDelegate != null)
			{
				this.m_BeforeDeleteDelegate(a, b, c);
			}
		}

		public void AfterModify(object a, object b, global::SolidEdgeFramework.ObjectType c, global::SolidEdgeFramework.seAssemblyEventConstants d)
		{
			if (this.m_AfterModifyDelegate != null)
			{
				// All four arguments, including the seAssemblyEventConstants value, are forwarded
				// unchanged.
				this.m_AfterModifyDelegate(a, b, c, d);
			}
		}

		/// <summary>
		/// Helpers are created by the provider's add accessors, each starting with cookie 0 and
		/// every delegate null.
		/// </summary>
		internal ISEAssemblyRecomputeEvents_SinkHelper()
		{
			this.m_dwCookie = 0;
			this.m_BeforeRecomputeDelegate = null;
			this.m_AfterRecomputeDelegate = null;
			this.m_AfterAddDelegate = null;
			this.m_BeforeDeleteDelegate = null;
			this.m_AfterModifyDelegate = null;
		}
	}

	internal sealed partial class ISEAssemblyRecomputeEvents_EventProvider : 
		global::SolidEdgeFramework.ISEAssemblyRecomputeEvents_Event, 
		global::System.IDisposable
	{
		private global::System.Runtime.InteropServices.ComTypes.IConnectionPointContainer m_ConnectionPointContainer;

		private global::System.Collections.ArrayList m_aEventSinkHelpers;

		private global::System.Runtime.InteropServices.ComTypes.IConnectionPoint m_ConnectionPoint;

		/// <summary>
		/// Called from add whenever m_ConnectionPoint is null, as on first use or after the last
		/// remove; it also starts a fresh empty helper list.
		/// </summary>
		private void Init()
		{
			global::System.Runtime.InteropServices.ComTypes.IConnectionPoint pCP = null;
			global::System.Guid g;
			// Interface ID given to FindConnectionPoint to choose the event source offered by the
			// container.
			g = new System.Guid(new System.Byte[] { 189, 247, 101, 248, 
				73, 141, 211, 17, 163, 
				230, 0, 4, 172, 150, 
				154, 93 });
			this.m_ConnectionPointContainer.FindConnectionPoint(ref g, out pCP);
			this.m_ConnectionPoint = pCP;
			this.m_aEventSinkHelpers = new global::System.Collections.ArrayList();
		}

		public event global::SolidEdgeFramework.ISEAssemblyRecomputeEvents_BeforeRecomputeEventHandler BeforeRecompute
		{
			add
			{
				// Locking on this serializes adds and removes across all five events, since they
				// all change the same list and connection point.
				global::System.Threading.Monitor.Enter(this);
				try
				{
					if (this.m_ConnectionPoint == null)
					{
						this.Init();
					}
					global::SolidEdgeFramework.ISEAssemblyRecomputeEvents_SinkHelper sh = new global::SolidEdgeFramework.ISEAssemblyRecomputeEvents_SinkHelper();
					global::System.Int32 dwCookie = ((global::System.Int32)(0));
					// Advise comes before the delegate is set and the helper is listed; if it
					// throws, nothing is stored and the finally still releases the lock.
					this.m_ConnectionPoint.Advise(sh, out dwCookie);
					sh.m_dwCookie = dwCookie;
					sh.m_BeforeRecomputeDelegate = value;
					// Duplicates are kept: adding the same delegate twice advises two helpers, so
					// the handler runs twice per notification until it is removed twice.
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
					// Null when nothing was ever added or the last helper was removed; remove then
					// does nothing.
					if (this.m_aEventSinkHelpers != null)
					{
						global::System.Int32 count = this.m_aEventSinkHelpers.Count;
						global::System.Int32 i = 0;
						if (0 < count)
						{
							{
								do
								{
									global::SolidEdgeFramework.ISEAssemblyRecomputeEvents_SinkHelper sh = (global::SolidEdgeFramework.ISEAssemblyRecomputeEvents_SinkHelper)(this.m_aEventSinkHelpers[i]);
									// Only this event's field is compared, so helpers made for the
									// other events have null here and are passed over; a delegate
									// that matches nothing leaves all state as it was.
									if (sh.m_BeforeRecomputeDelegate != null && sh.m_BeforeRecomputeDelegate.Equals(value) == true)
									{
										this.m_aEventSinkHelpers.RemoveAt(i);
										this.m_ConnectionPoint.Unadvise(sh.m_dwCookie);
										// count still holds the size before RemoveAt. For example,
										// handlers on BeforeRecompute and AfterAdd give count 2,
										// so removing the BeforeRecompute one breaks here and the
										// AfterAdd helper keeps the connection point alive.
										if (1 < count)
										{
											break;
										}
										// The removed helper was the only one left for any event,
										// so the connection point is released and both fields
										// nulled; the next add of any event reruns Init.
										global::System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
										this.m_ConnectionPoint = null;
										this.m_aEventSinkHelpers = null;
										break;
									}
									// i advances only when nothing matched; a match always leaves
									// the loop, so at most one helper is removed per call.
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

		/// <summary>
		/// This and the following events repeat the BeforeRecompute accessors, differing only in
		/// which helper field is assigned and compared.
		/// </summary>
		public event global::SolidEdgeFramework.ISEAssemblyRecomputeEvents_AfterRecomputeEventHandler AfterRecompute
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
					global::SolidEdgeFramework.ISEAssemblyRecomputeEvents_SinkHelper sh = new global::SolidEdgeFramework.ISEAssemblyRecomputeEvents_SinkHelper();
					global::System.Int32 dwCookie = ((global::System.Int32)(0));
					this.m_ConnectionPoint.Advise(sh, out dwCookie);
					sh.m_dwCookie = dwCookie;
					sh.m_AfterRecomputeDelegate = value;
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
									global::SolidEdgeFramework.ISEAssemblyRecomputeEvents_SinkHelper sh = (global::SolidEdgeFramework.ISEAssemblyRecomputeEvents_SinkHelper)(this.m_aEventSinkHelpers[i]);
									if (sh.m_AfterRecomputeDelegate != null && sh.m_AfterRecomputeDelegate.Equals(value) == true)
									{
										this.m_aEventSinkHelpers.RemoveAt(i);
										this.m_ConnectionPoint.Unadvise(sh.m_dwCookie);
										if (1 < count)
										{
											break;
										}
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

		public event global::SolidEdgeFramework.ISEAssemblyRecomputeEvents_AfterAddEventHandler AfterAdd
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
					global::SolidEdgeFramework.ISEAssemblyRecomputeEvents_SinkHelper sh = new global::SolidEdgeFramework.ISEAssemblyRecomputeEvents_SinkHelper();
					global::System.Int32 dwCookie = ((global::System.Int32)(0));
					this.m_ConnectionPoint.Advise(sh, out dwCookie);
					sh.m_dwCookie = dwCookie;
					sh.m_AfterAddDelegate = value;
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
									global::SolidEdgeFramework.ISEAssemblyRecomputeEvents_SinkHelper sh = (global::SolidEdgeFramework.ISEAssemblyRecomputeEvents_SinkHelper)(this.m_aEventSinkHelpers[i]);
									if (sh.m_AfterAddDelegate != null && sh.m_AfterAddDelegate.Equals(value) == true)
									{
										this.m_aEventSinkHelpers.RemoveAt(i);
										this.m_ConnectionPoint.Unadvise(sh.m_dwCookie);
										if (1 < count)
										{
											break;
										}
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

		/// <summary>
		/// Removing this event's only handler while no other event has one releases the connection
		/// point too, exactly as for BeforeRecompute.
		/// </summary>
		public event global::SolidEdgeFramework.ISEAssemblyRecomputeEvents_BeforeDeleteEventHandler BeforeDelete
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
					global::SolidEdgeFramework.ISEAssemblyRecomputeEvents_SinkHelper sh = new global::SolidEdgeFramework.ISEAssemblyRecomputeEvents_SinkHelper();
					global::System.Int32 dwCookie = ((global::System.Int32)(0));
					this.m_ConnectionPoint.Advise(sh, out dwCookie);
					sh.m_dwCookie = dwCookie;
					sh.m_BeforeDeleteDelegate = value;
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
									global::SolidEdgeFramework.ISEAssemblyRecomputeEvents_SinkHelper sh = (global::SolidEdgeFramework.ISEAssemblyRecomputeEvents_SinkHelper)(this.m_aEventSinkHelpers[i]);
									if (sh.m_BeforeDeleteDelegate != null && sh.m_BeforeDeleteDelegate.Equals(value) == true)
									{
										this.m_aEventSinkHelpers.RemoveAt(i);
										this.m_ConnectionPoint.Unadvise(sh.m_dwCookie);
										if (1 < count)
										{
											break;
										}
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

		public event global::SolidEdgeFramework.ISEAssemblyRecomputeEvents_AfterModifyEventHandler AfterModify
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
					global::SolidEdgeFramework.ISEAssemblyRecomputeEvents_SinkHelper sh = new global::SolidEdgeFramework.ISEAssemblyRecomputeEvents_SinkHelper();
					global::System.Int32 dwCookie = ((global::System.Int32)(0));
					this.m_ConnectionPoint.Advise(sh, out dwCookie);
					sh.m_dwCookie = dwCookie;
					sh.m_AfterModifyDelegate = value;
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
									global::SolidEdgeFramework.ISEAssemblyRecomputeEvents_SinkHelper sh = (global::SolidEdgeFramework.ISEAssemblyRecomputeEvents_SinkHelper)(this.m_aEventSinkHelpers[i]);
									if (sh.m_AfterModifyDelegate != null && sh.m_AfterModifyDelegate.Equals(value) == true)
									{
										this.m_aEventSinkHelpers.RemoveAt(i);
										this.m_ConnectionPoint.Unadvise(sh.m_dwCookie);
										if (1 < count)
										{
											break;
										}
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

		/// <summary>
		/// The cast throws InvalidCastException if container does not implement
		/// IConnectionPointContainer; no connection point is looked up until the first add.
		/// </summary>
		public ISEAssemblyRecomputeEvents_EventProvider(object container)
		{
			this.m_ConnectionPointContainer = ((global::System.Runtime.InteropServices.ComTypes.IConnectionPointContainer)(container));
		}

		public void Dispose()
		{
			// Invoking Object.Finalize through reflection dispatches virtually to this class's
			// finalizer, so Dispose runs the same cleanup now; SuppressFinalize then keeps the GC
			// from running it a second time.
			typeof(object).GetMethod("Finalize", global::System.Reflection.BindingFlags.Instance | global::System.Reflection.BindingFlags.NonPublic).Invoke(this, null);
			global::System.GC.SuppressFinalize(this);
		}

		~ISEAssemblyRecomputeEvents_EventProvider()
		{
			// Hands over the connection point and helper list by ref, with a lambda that casts
			// each untyped list entry back to this helper type to read its cookie.
			EventProviderFinalizer.UnadviseAll(this, ref m_ConnectionPoint, ref m_aEventSinkHelpers, sinkHelper => ((ISEAssemblyRecomputeEvents_SinkHelper)sinkHelper).m_dwCookie);
		}
	}
}
