/*
 * Connects .NET handlers for four table events (InitTable, OnRowAdd, OnRowDelete, OnRowUpdate) to
 * a single COM connection point. Every add, whatever its event, creates a sink helper, advises it
 * and stores it with its cookie in one shared list. The connection point is looked up lazily by
 * Init on the first add of any event, and released only when the shared list empties. All
 * accessors lock this instance, so adds and removes on different events serialize against each
 * other.
 */
using System;
using System.Collections;
using System.Runtime.InteropServices;
using System.Runtime.InteropServices.ComTypes;
using System.Threading;

namespace ESRI.ArcGIS.ReviewerEngine
{
	internal sealed partial class _IRevTableEvents_EventProvider : _IRevTableEvents_Event, IDisposable
	{
		/// <summary>
		/// The weak reference does not by itself keep the COM container alive.
		/// </summary>
		private WeakReference m_wkConnectionPointContainer;

		/// <summary>
		/// This list is shared by all four events, with one helper per add. Each helper carries
		/// only the delegate field of the event it was added for.
		/// </summary>
		private ArrayList m_aEventSinkHelpers;

		/// <summary>
		/// The connection point is shared by all four events. When it is null, the next add on any
		/// event calls Init again.
		/// </summary>
		private IConnectionPoint m_ConnectionPoint;

		public _IRevTableEvents_EventProvider(object connectionPointContainer)
		{
			this.m_wkConnectionPointContainer = new WeakReference((IConnectionPointContainer)connectionPointContainer, false);
		}

		private void Init()
		{
			Guid gUID;
			IConnectionPoint connectionPoint = null;
			// Builds the events interface id from a fixed 16-byte array.
			gUID = new Guid(new byte[] { 214, 169, 195, 217, 130, 136, 90, 74, 149, 121, 104, 64, 70, 41, 112, 109 });
			((IConnectionPointContainer)this.m_wkConnectionPointContainer.Target).FindConnectionPoint(ref gUID, out connectionPoint);
			this.m_ConnectionPoint = (IConnectionPoint)connectionPoint;
			// Init replaces the list, which is why it runs only when the connection point is null.
			// Calling it again while sinks are advised would drop their cookies.
			this.m_aEventSinkHelpers = new ArrayList();
		}

		public event _IRevTableEvents_InitTableEventHandler_2 InitTable
		{
			add
			{
				_IRevTableEvents_SinkHelper revTableEventsSinkHelper;
				int num;
				bool flag = false;
				try
				{
					Monitor.Enter(this, ref flag);
					if (this.m_ConnectionPoint == null)
					{
						this.Init();
					}
					revTableEventsSinkHelper = new _IRevTableEvents_SinkHelper();
					num = 0;
					// Each add advises a separate sink, even for the same delegate. For example,
					// adding one handler twice yields two cookies and two list entries.
					this.m_ConnectionPoint.Advise(revTableEventsSinkHelper, out num);
					revTableEventsSinkHelper.m_dwCookie = num;
					revTableEventsSinkHelper.m_InitTableDelegate = value;
					// The list entry is what lets remove find the cookie later. A sink advised but
					// never added here could not be unadvised.
					this.m_aEventSinkHelpers.Add(revTableEventsSinkHelper);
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
				_IRevTableEvents_SinkHelper revTableEventsSinkHelper;
				bool flag = false;
				try
				{
					Monitor.Enter(this, ref flag);
					// A null list means nothing has been added since the last full release, so the
					// remove does nothing.
					if (this.m_aEventSinkHelpers != null)
					{
						count = this.m_aEventSinkHelpers.Count;
						num = 0;
						if (0 < count)
						{
							while (true)
							{
								revTableEventsSinkHelper = (_IRevTableEvents_SinkHelper)this.m_aEventSinkHelpers[num];
								// A helper added for another event has this field null, so it is
								// skipped. This lets all four events search the same list.
								if (revTableEventsSinkHelper.m_InitTableDelegate != null && revTableEventsSinkHelper.m_InitTableDelegate.Equals(value))
								{
									this.m_aEventSinkHelpers.RemoveAt(num);
									this.m_ConnectionPoint.Unadvise(revTableEventsSinkHelper.m_dwCookie);
									// count covers sinks of all four events and was read before
									// RemoveAt. For example, with two OnRowAdd sinks and one
									// InitTable sink, removing the InitTable handler leaves two,
									// so the connection point stays.
									if (count > 1)
									{
										break;
									}
									// The connection point is released only when the list has
									// emptied. Nulling both fields returns the provider to its
									// never-initialized state.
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

		public event _IRevTableEvents_OnRowAddEventHandler_2 OnRowAdd
		{
			add
			{
				_IRevTableEvents_SinkHelper revTableEventsSinkHelper;
				int num;
				bool flag = false;
				try
				{
					Monitor.Enter(this, ref flag);
					if (this.m_ConnectionPoint == null)
					{
						this.Init();
					}
					revTableEventsSinkHelper = new _IRevTableEvents_SinkHelper();
					num = 0;
					this.m_ConnectionPoint.Advise(revTableEventsSinkHelper, out num);
					revTableEventsSinkHelper.m_dwCookie = num;
					// Same flow as InitTable, but the handler goes into the OnRowAdd field of a
					// new helper.
					revTableEventsSinkHelper.m_OnRowAddDelegate = value;
					this.m_aEventSinkHelpers.Add(revTableEventsSinkHelper);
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
				_IRevTableEvents_SinkHelper revTableEventsSinkHelper;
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
								revTableEventsSinkHelper = (_IRevTableEvents_SinkHelper)this.m_aEventSinkHelpers[num];
								// Only helpers created through the OnRowAdd add have this field
								// set.
								if (revTableEventsSinkHelper.m_OnRowAddDelegate != null && revTableEventsSinkHelper.m_OnRowAddDelegate.Equals(value))
								{
									this.m_aEventSinkHelpers.RemoveAt(num);
									this.m_ConnectionPoint.Unadvise(revTableEventsSinkHelper.m_dwCookie);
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

		public event _IRevTableEvents_OnRowDeleteEventHandler_2 OnRowDelete
		{
			add
			{
				_IRevTableEvents_SinkHelper revTableEventsSinkHelper;
				int num;
				bool flag = false;
				try
				{
					Monitor.Enter(this, ref flag);
					if (this.m_ConnectionPoint == null)
					{
						this.Init();
					}
					revTableEventsSinkHelper = new _IRevTableEvents_SinkHelper();
					num = 0;
					this.m_ConnectionPoint.Advise(revTableEventsSinkHelper, out num);
					revTableEventsSinkHelper.m_dwCookie = num;
					// Same flow as the other adds, storing the handler in the OnRowDelete field.
					revTableEventsSinkHelper.m_OnRowDeleteDelegate = value;
					this.m_aEventSinkHelpers.Add(revTableEventsSinkHelper);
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
				_IRevTableEvents_SinkHelper revTableEventsSinkHelper;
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
								revTableEventsSinkHelper = (_IRevTableEvents_SinkHelper)this.m_aEventSinkHelpers[num];
								// Only sinks created by the OnRowDelete add can match here.
								if (revTableEventsSinkHelper.m_OnRowDeleteDelegate != null && revTableEventsSinkHelper.m_OnRowDeleteDelegate.Equals(value))
								{
									this.m_aEventSinkHelpers.RemoveAt(num);
									this.m_ConnectionPoint.Unadvise(revTableEventsSinkHelper.m_dwCookie);
									if (count > 1)
									{
										break;
									}
									// Removing the last OnRowDelete handler releases the shared
									// connection point only if no sink of another event remains.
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

		public event _IRevTableEvents_OnRowUpdateEventHandler_2 OnRowUpdate
		{
			add
			{
				_IRevTableEvents_SinkHelper revTableEventsSinkHelper;
				int num;
				bool flag = false;
				try
				{
					Monitor.Enter(this, ref flag);
					if (this.m_ConnectionPoint == null)
					{
						this.Init();
					}
					revTableEventsSinkHelper = new _IRevTableEvents_SinkHelper();
					num = 0;
					this.m_ConnectionPoint.Advise(revTableEventsSinkHelper, out num);
					revTableEventsSinkHelper.m_dwCookie = num;
					// Same flow as the other adds, storing the handler in the OnRowUpdate field.
					revTableEventsSinkHelper.m_OnRowUpdateDelegate = value;
					this.m_aEventSinkHelpers.Add(revTableEventsSinkHelper);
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
				_IRevTableEvents_SinkHelper revTableEventsSinkHelper;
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
								revTableEventsSinkHelper = (_IRevTableEvents_SinkHelper)this.m_aEventSinkHelpers[num];
								// Only sinks created by the OnRowUpdate add can match here.
								if (revTableEventsSinkHelper.m_OnRowUpdateDelegate != null && revTableEventsSinkHelper.m_OnRowUpdateDelegate.Equals(value))
								{
									this.m_aEventSinkHelpers.RemoveAt(num);
									this.m_ConnectionPoint.Unadvise(revTableEventsSinkHelper.m_dwCookie);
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

		public void Dispose()
		{
			// Sinks that are still advised stay connected. Only the remove accessors unadvise
			// them.
			GC.SuppressFinalize(this);
		}
	}
}
