/*
 * Connects .NET handlers to a command bar button's Click, Help and UpdateUI notifications from a
 * COM connection point. The sink helper implements the event interface and forwards each call to
 * its delegate when one is set. The provider gives each added handler its own helper and advises
 * it on a connection point looked up on first use. It keeps each helper and its cookie in a list
 * that all three events share. Removing the last listed helper unadvises it, releases the
 * connection point and clears the list, and Dispose or the finalizer pass what remains to
 * EventProviderFinalizer.UnadviseAll.
 */
#pragma warning restore 1591

namespace SolidEdgeFramework
{
	[global::System.Runtime.InteropServices.TypeLibType(
		global::System.Runtime.InteropServices.TypeLibTypeFlags.FHidden)]
	[global::System.Runtime.InteropServices.ClassInterface(
		global::System.Runtime.InteropServices.ClassInterfaceType.None)]

	public sealed class ISECommandBarButtonEvents_SinkHelper : global::SolidEdgeFramework.ISECommandBarButtonEvents
	{
		/// <summary>
		/// A helper gets only the delegate of the event it was added for; Click or UpdateUI calls
		/// reaching a helper made for Help find null and do nothing.
		/// </summary>
		public global::SolidEdgeFramework.ISECommandBarButtonEvents_ClickEventHandler m_ClickDelegate;
		public global::SolidEdgeFramework.ISECommandBarButtonEvents_HelpEventHandler m_HelpDelegate;
		public global::SolidEdgeFramework.ISECommandBarButtonEvents_UpdateUIEventHandler m_UpdateUIDelegate;

		public int m_dwCookie;

		public void Click()
		{
			if (this.m_ClickDelegate != null)
			{
				this.m_ClickDelegate();
			}
		}

		public void Help(int a, int b)
		{
			if (this.m_HelpDelegate != null)
			{
				// Both integers are passed through as received; the helper does not inspect them.
				this.m_HelpDelegate(a, b);
			}
		}

		public void UpdateUI()
		{
			if (this.m_UpdateUIDelegate != null)
			{
				this.m_UpdateUIDelegate();
			}
		}

		/// <summary>
		/// Starts with cookie 0 and no delegates; the add accessors fill in one delegate and the
		/// cookie.
		/// </summary>
		internal ISECommandBarButtonEvents_SinkHelper()
		{
			this.m_dwCookie = 0;
			this.m_ClickDelegate = null;
			this.m_HelpDelegate = null;
			this.m_UpdateUIDelegate = null;
		}
	}

	internal sealed partial class ISECommandBarButtonEvents_EventProvider : 
		global::SolidEdgeFramework.ISECommandBarButtonEvents_Event, 
		global::System.IDisposable
	{
		private global::System.Runtime.InteropServices.ComTypes.IConnectionPointContainer m_ConnectionPointContainer;

		private global::System.Collections.ArrayList m_aEventSinkHelpers;

		private global::System.Runtime.InteropServices.ComTypes.IConnectionPoint m_ConnectionPoint;

		/// <summary>
		/// Called from any add while m_ConnectionPoint is null; besides looking up the connection
		/// point it starts a new empty helper list.
		/// </summary>
		private void Init()
		{
			global::System.Runtime.InteropServices.ComTypes.IConnectionPoint pCP = null;
			global::System.Guid g;
			g = new System.Guid(new System.Byte[] { 240, 49, 24, 90, 
				164, 157, 209, 17, 186, 
				152, 8, 0, 54, 35, 
				6, 2 });
			this.m_ConnectionPointContainer.FindConnectionPoint(ref g, out pCP);
			this.m_ConnectionPoint = pCP;
			this.m_aEventSinkHelpers = new global::System.Collections.ArrayList();
		}

		public event global::SolidEdgeFramework.ISECommandBarButtonEvents_ClickEventHandler Click
		{
			add
			{
				// One lock on this guards the list and connection point for all three events.
				global::System.Threading.Monitor.Enter(this);
				try
				{
					if (this.m_ConnectionPoint == null)
					{
						this.Init();
					}
					global::SolidEdgeFramework.ISECommandBarButtonEvents_SinkHelper sh = new global::SolidEdgeFramework.ISECommandBarButtonEvents_SinkHelper();
					global::System.Int32 dwCookie = ((global::System.Int32)(0));
					// If Advise throws, the helper is never listed and the finally releases the
					// lock; the delegate is set only after a cookie exists.
					this.m_ConnectionPoint.Advise(sh, out dwCookie);
					sh.m_dwCookie = dwCookie;
					sh.m_ClickDelegate = value;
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
									global::SolidEdgeFramework.ISECommandBarButtonEvents_SinkHelper sh = (global::SolidEdgeFramework.ISECommandBarButtonEvents_SinkHelper)(this.m_aEventSinkHelpers[i]);
									// Matches by delegate equality on the Click field only; the
									// first match wins, so one remove detaches one of several
									// identical subscriptions.
									if (sh.m_ClickDelegate != null && sh.m_ClickDelegate.Equals(value) == true)
									{
										this.m_aEventSinkHelpers.RemoveAt(i);
										this.m_ConnectionPoint.Unadvise(sh.m_dwCookie);
										// count predates RemoveAt: with Click and UpdateUI each
										// subscribed once, count is 2 and removing Click breaks
										// here, keeping the connection point for UpdateUI; with
										// Click alone, count is 1 and execution falls through.
										if (1 < count)
										{
											break;
										}
										// Nothing is left advised, so the connection point is
										// released and both fields nulled; a later add looks it up
										// again.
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
		/// Same pattern as Click, storing and matching m_HelpDelegate.
		/// </summary>
		public event global::SolidEdgeFramework.ISECommandBarButtonEvents_HelpEventHandler Help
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
					global::SolidEdgeFramework.ISECommandBarButtonEvents_SinkHelper sh = new global::SolidEdgeFramework.ISECommandBarButtonEvents_SinkHelper();
					global::System.Int32 dwCookie = ((global::System.Int32)(0));
					this.m_ConnectionPoint.Advise(sh, out dwCookie);
					sh.m_dwCookie = dwCookie;
					sh.m_HelpDelegate = value;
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
									global::SolidEdgeFramework.ISECommandBarButtonEvents_SinkHelper sh = (global::SolidEdgeFramework.ISECommandBarButtonEvents_SinkHelper)(this.m_aEventSinkHelpers[i]);
									if (sh.m_HelpDelegate != null && sh.m_HelpDelegate.Equals(value) == true)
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
		/// Same pattern again, storing and matching m_UpdateUIDelegate.
		/// </summary>
		public event global::SolidEdgeFramework.ISECommandBarButtonEvents_UpdateUIEventHandler UpdateUI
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
					global::SolidEdgeFramework.ISECommandBarButtonEvents_SinkHelper sh = new global::SolidEdgeFramework.ISECommandBarButtonEvents_SinkHelper();
					global::System.Int32 dwCookie = ((global::System.Int32)(0));
					this.m_ConnectionPoint.Advise(sh, out dwCookie);
					sh.m_dwCookie = dwCookie;
					sh.m_UpdateUIDelegate = value;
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
					// A remove with nothing subscribed, or after the last remove, finds null here
					// and returns.
					if (this.m_aEventSinkHelpers != null)
					{
						global::System.Int32 count = this.m_aEventSinkHelpers.Count;
						global::System.Int32 i = 0;
						if (0 < count)
						{
							{
								do
								{
									global::SolidEdgeFramework.ISECommandBarButtonEvents_SinkHelper sh = (global::SolidEdgeFramework.ISECommandBarButtonEvents_SinkHelper)(this.m_aEventSinkHelpers[i]);
									if (sh.m_UpdateUIDelegate != null && sh.m_UpdateUIDelegate.Equals(value) == true)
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

		public ISECommandBarButtonEvents_EventProvider(object container)
		{
			// Only stores the container cast to IConnectionPointContainer; an incompatible object
			// makes the cast throw here rather than at the first add.
			this.m_ConnectionPointContainer = ((global::System.Runtime.InteropServices.ComTypes.IConnectionPointContainer)(container));
		}

		public void Dispose()
		{
			// Runs this class's finalizer now through reflection, then suppresses it so the GC
			// does not run it again.
			typeof(object).GetMethod("Finalize", global::System.Reflection.BindingFlags.Instance | global::System.Reflection.BindingFlags.NonPublic).Invoke(this, null);
			global::System.GC.SuppressFinalize(this);
		}

		~ISECommandBarButtonEvents_EventProvider()
		{
			// The lambda casts each list entry back to this helper type to supply its cookie.
			EventProviderFinalizer.UnadviseAll(this, ref m_ConnectionPoint, ref m_aEventSinkHelpers, sinkHelper => ((ISECommandBarButtonEvents_SinkHelper)sinkHelper).m_dwCookie);
		}
	}
}
