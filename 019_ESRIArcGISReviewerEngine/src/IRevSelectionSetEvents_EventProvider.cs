/*
 * Connects .NET handlers for SelectionChanged to a COM connection point. Each add creates its own
 * sink helper, advises it on the container's connection point and keeps it in a list with the
 * cookie it received. The connection point is looked up lazily on the first add and released when
 * the last sink is removed, so a later add looks it up again. Add and remove both run under a lock
 * on this instance, so the list and the connection point change together.
 */
using System;
using System.Collections;
using System.Runtime.InteropServices;
using System.Runtime.InteropServices.ComTypes;
using System.Threading;

namespace ESRI.ArcGIS.ReviewerEngine
{
	internal sealed partial class IRevSelectionSetEvents_EventProvider : IRevSelectionSetEvents_Event, IDisposable
	{
		/// <summary>
		/// The weak reference does not by itself keep the COM container alive.
		/// </summary>
		private WeakReference m_wkConnectionPointContainer;

		/// <summary>
		/// One sink helper per added handler. It is null before Init and again after the last
		/// handler is removed.
		/// </summary>
		private ArrayList m_aEventSinkHelpers;

		/// <summary>
		/// When this is null, the next add calls Init to look the connection point up again.
		/// </summary>
		private IConnectionPoint m_ConnectionPoint;

		public IRevSelectionSetEvents_EventProvider(object connectionPointContainer)
		{
			this.m_wkConnectionPointContainer = new WeakReference((IConnectionPointContainer)connectionPointContainer, false);
		}

		private void Init()
		{
			Guid gUID;
			IConnectionPoint connectionPoint = null;
			// Builds the events interface id from a fixed 16-byte array.
			gUID = new Guid(new byte[] { 61, 221, 54, 181, 115, 31, 152, 79, 175, 18, 183, 214, 247, 58, 71, 125 });
			((IConnectionPointContainer)this.m_wkConnectionPointContainer.Target).FindConnectionPoint(ref gUID, out connectionPoint);
			this.m_ConnectionPoint = (IConnectionPoint)connectionPoint;
			this.m_aEventSinkHelpers = new ArrayList();
		}

		public event IRevSelectionSetEvents_SelectionChangedEventHandler SelectionChanged
		{
			add
			{
				IRevSelectionSetEvents_SinkHelper revSelectionSetEventsSinkHelper;
				int num;
				bool flag = false;
				try
				{
					Monitor.Enter(this, ref flag);
					if (this.m_ConnectionPoint == null)
					{
						this.Init();
					}
					revSelectionSetEventsSinkHelper = new IRevSelectionSetEvents_SinkHelper();
					num = 0;
					// The cookie returned here is the only handle Unadvise accepts, so it is
					// stored on the helper.
					this.m_ConnectionPoint.Advise(revSelectionSetEventsSinkHelper, out num);
					revSelectionSetEventsSinkHelper.m_dwCookie = num;
					revSelectionSetEventsSinkHelper.m_SelectionChangedDelegate = value;
					this.m_aEventSinkHelpers.Add(revSelectionSetEventsSinkHelper);
				}
				finally
				{
					if (flag)
					{
						Monitor.Exit(this);
					}
				}
			}
			remove
			{
				int count;
				int num;
				IRevSelectionSetEvents_SinkHelper revSelectionSetEventsSinkHelper;
				bool flag = false;
				try
				{
					Monitor.Enter(this, ref flag);
					if (this.m_aEventSinkHelpers != null)
					{
						count = this.m_aEventSinkHelpers.Count;
						num = 0;
						if (0 < count)
						{
							while (true)
							{
								revSelectionSetEventsSinkHelper = (IRevSelectionSetEvents_SinkHelper)this.m_aEventSinkHelpers[num];
								// Handlers are matched by delegate equality, and only the first
								// match is removed. For example, a handler added twice needs two
								// removes.
								if (revSelectionSetEventsSinkHelper.m_SelectionChangedDelegate != null && revSelectionSetEventsSinkHelper.m_SelectionChangedDelegate.Equals(value))
								{
									this.m_aEventSinkHelpers.RemoveAt(num);
									this.m_ConnectionPoint.Unadvise(revSelectionSetEventsSinkHelper.m_dwCookie);
									// count was taken before RemoveAt, so a value of 1 means the
									// list is now empty.
									if (count > 1)
									{
										break;
									}
									Marshal.ReleaseComObject(this.m_ConnectionPoint);
									this.m_ConnectionPoint = null;
									this.m_aEventSinkHelpers = null;
									break;
								}
								else if (num + 1 >= count)
								{
									break;
								}
								else
								{
									num++;
								}
							}
						}
					}
				}
				finally
				{
					if (flag)
					{
						Monitor.Exit(this);
					}
				}
			}
		}

		/// <summary>
		/// Sinks that are still advised stay connected. Only removal through the event unadvises
		/// them.
		/// </summary>
		public void Dispose()
		{
			GC.SuppressFinalize(this);
		}
	}
}
