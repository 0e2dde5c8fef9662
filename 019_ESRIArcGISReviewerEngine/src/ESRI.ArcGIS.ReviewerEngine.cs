/*
 * Bridges .NET-style event subscription to COM connection points for two event interfaces: one
 * with four table events and one with two session events. Each provider holds only a weak
 * reference to the COM object it was built from, and finds the matching connection point lazily on
 * the first add. Every add creates a fresh sink helper, advises it, and stores the returned cookie
 * and the one delegate in that helper, which goes into a shared list. Every remove finds the first
 * helper holding an equal delegate and unadvises its cookie. Once the list empties, the connection
 * point is released and the next add starts over through Init.
 */
namespace ESRI.ArcGIS.ReviewerEngine
{
	using ESRI.ArcGIS;
	using ESRI.ArcGIS.Geodatabase;
	using ESRI.ArcGIS.esriSystem;
	using System;
	using ESRI.ArcGIS.Geometry;
	using System.Runtime.InteropServices;

	/// <summary>
	/// Implements the run-table event interface; all four events share one connection point, one
	/// helper list and one lock.
	/// </summary>
	internal sealed class _IRevCheckRunTableEvents_EventProvider : _IRevCheckRunTableEvents_Event, System.IDisposable
	{
		/// <summary>
		/// Weak, so the provider does not keep the COM container alive; its Target is read only in
		/// Init.
		/// </summary>
		private System.WeakReference m_wkConnectionPointContainer;
		/// <summary>
		/// One sink helper per added handler, for any of the four events; null before the first add
		/// and after the last remove.
		/// </summary>
		private System.Collections.ArrayList m_aEventSinkHelpers;
		/// <summary>
		/// Null means not yet connected or fully released; the add methods test this field, while
		/// the remove methods test the list instead.
		/// </summary>
		private System.Runtime.InteropServices.ComTypes.IConnectionPoint m_ConnectionPoint;

		/// <summary>
		/// Runs under the caller's lock; it asks the container for the connection point by
		/// interface ID and starts an empty helper list, so the container must still be reachable
		/// when the first handler is added.
		/// </summary>
		private void Init()
		{
			System.Runtime.InteropServices.ComTypes.IConnectionPoint ConnectionPoint = null;
			System.Guid IID_ConnectionPoint = new System.Guid(new byte[] { 0xF4, 0x29, 0x18, 0x40, 0xDD, 0xE3, 0x0F, 0x43, 0xBC, 0x57, 0x2A, 0xE2, 0xF3, 0x11, 0x03, 0x50 });// ESRI.ArcGIS.ReviewerEngine._IRevCheckRunTableEvents
			((System.Runtime.InteropServices.ComTypes.IConnectionPointContainer)m_wkConnectionPointContainer.Target).FindConnectionPoint(ref IID_ConnectionPoint, out ConnectionPoint);
			m_ConnectionPoint = (System.Runtime.InteropServices.ComTypes.IConnectionPoint)ConnectionPoint;
			m_aEventSinkHelpers = new System.Collections.ArrayList();
		}

		public void add_InitTable(_IRevCheckRunTableEvents_InitTableEventHandler A_1)
		{
			// Locking this serializes adds and removes of all four events, since they share the
			// connection point and the list.
			lock (this)
			{
				if (m_ConnectionPoint == null)
					Init();
				// A new helper is made on every call, even for a handler already added, so adding
				// the same delegate twice gives two separate advises, each needing its own remove.
				_IRevCheckRunTableEvents_SinkHelper EventSinkHelper = new _IRevCheckRunTableEvents_SinkHelper();
				int tmpCookie = 0;
				// The cookie returned here identifies this one subscription and is what Unadvise
				// needs later.
				m_ConnectionPoint.Advise(EventSinkHelper, out tmpCookie);
				EventSinkHelper.m_dwCookie = tmpCookie;
				EventSinkHelper.m_InitTableDelegate = A_1;
				m_aEventSinkHelpers.Add(EventSinkHelper);
			}
		}

		public void remove_InitTable(_IRevCheckRunTableEvents_InitTableEventHandler A_1)
		{
			lock (this)
				{
				// A null list means nothing is subscribed, so removal does nothing; a delegate
				// that matches no helper also falls through the loop with no effect.
				if (m_aEventSinkHelpers != null)
				{
					// Count is read before the removal, so a value of 1 below means the helper
					// being removed is the last one.
					int Count = m_aEventSinkHelpers.Count;

					for (int index = 0; index < Count; index++)
					{
						_IRevCheckRunTableEvents_SinkHelper EventSinkHelper = (_IRevCheckRunTableEvents_SinkHelper)m_aEventSinkHelpers[index];

						// Delegate Equals compares target and method, so a separately created
						// delegate for the same instance method still matches; helpers added for
						// other events have this field null and are skipped.
						if (EventSinkHelper.m_InitTableDelegate != null && EventSinkHelper.m_InitTableDelegate.Equals(A_1))
						{
							// Removing inside the loop works only because the loop breaks right
							// after, so the stale Count bound is never used again.
							m_aEventSinkHelpers.RemoveAt(index);
							m_ConnectionPoint.Unadvise(EventSinkHelper.m_dwCookie);
							// Example: one InitTable and one OnRowAdd handler give Count 2 here,
							// so removing InitTable keeps the connection; removing OnRowAdd
							// afterwards sees Count 1, releases the connection point and nulls
							// both fields, so the next add goes through Init again.
							if (Count == 1)
							{
								System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
								m_ConnectionPoint = null;
								m_aEventSinkHelpers = null;
							}
							break;
						}
					}
				}
			}
		}

		/// <summary>
		/// Same pattern as InitTable; the new helper gets only its OnRowAdd delegate set.
		/// </summary>
		public void add_OnRowAdd(_IRevCheckRunTableEvents_OnRowAddEventHandler A_1)
		{
			lock (this)
			{
				if (m_ConnectionPoint == null)
					Init();
				_IRevCheckRunTableEvents_SinkHelper EventSinkHelper = new _IRevCheckRunTableEvents_SinkHelper();
				int tmpCookie = 0;
				m_ConnectionPoint.Advise(EventSinkHelper, out tmpCookie);
				EventSinkHelper.m_dwCookie = tmpCookie;
				EventSinkHelper.m_OnRowAddDelegate = A_1;
				m_aEventSinkHelpers.Add(EventSinkHelper);
			}
		}

		/// <summary>
		/// Matches only helpers whose OnRowAdd delegate is set, but the last-helper check counts
		/// helpers of all four events.
		/// </summary>
		public void remove_OnRowAdd(_IRevCheckRunTableEvents_OnRowAddEventHandler A_1)
		{
			lock (this)
				{
				if (m_aEventSinkHelpers != null)
				{
					int Count = m_aEventSinkHelpers.Count;

					for (int index = 0; index < Count; index++)
					{
						_IRevCheckRunTableEvents_SinkHelper EventSinkHelper = (_IRevCheckRunTableEvents_SinkHelper)m_aEventSinkHelpers[index];

						if (EventSinkHelper.m_OnRowAddDelegate != null && EventSinkHelper.m_OnRowAddDelegate.Equals(A_1))
						{
							m_aEventSinkHelpers.RemoveAt(index);
							m_ConnectionPoint.Unadvise(EventSinkHelper.m_dwCookie);
							if (Count == 1)
							{
								System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
								m_ConnectionPoint = null;
								m_aEventSinkHelpers = null;
							}
							break;
						}
					}
				}
			}
		}

		/// <summary>
		/// Same add pattern, filling only the OnRowDelete delegate of the new helper.
		/// </summary>
		public void add_OnRowDelete(_IRevCheckRunTableEvents_OnRowDeleteEventHandler A_1)
		{
			lock (this)
			{
				if (m_ConnectionPoint == null)
					Init();
				_IRevCheckRunTableEvents_SinkHelper EventSinkHelper = new _IRevCheckRunTableEvents_SinkHelper();
				int tmpCookie = 0;
				m_ConnectionPoint.Advise(EventSinkHelper, out tmpCookie);
				EventSinkHelper.m_dwCookie = tmpCookie;
				EventSinkHelper.m_OnRowDeleteDelegate = A_1;
				m_aEventSinkHelpers.Add(EventSinkHelper);
			}
		}

		/// <summary>
		/// Removes the first helper whose OnRowDelete delegate equals the handler.
		/// </summary>
		public void remove_OnRowDelete(_IRevCheckRunTableEvents_OnRowDeleteEventHandler A_1)
		{
			lock (this)
				{
				if (m_aEventSinkHelpers != null)
				{
					int Count = m_aEventSinkHelpers.Count;

					for (int index = 0; index < Count; index++)
					{
						_IRevCheckRunTableEvents_SinkHelper EventSinkHelper = (_IRevCheckRunTableEvents_SinkHelper)m_aEventSinkHelpers[index];

						if (EventSinkHelper.m_OnRowDeleteDelegate != null && EventSinkHelper.m_OnRowDeleteDelegate.Equals(A_1))
						{
							m_aEventSinkHelpers.RemoveAt(index);
							m_ConnectionPoint.Unadvise(EventSinkHelper.m_dwCookie);
							if (Count == 1)
							{
								System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
								m_ConnectionPoint = null;
								m_aEventSinkHelpers = null;
							}
							break;
						}
					}
				}
			}
		}

		/// <summary>
		/// Same add pattern, filling only the OnRowUpdate delegate.
		/// </summary>
		public void add_OnRowUpdate(_IRevCheckRunTableEvents_OnRowUpdateEventHandler A_1)
		{
			lock (this)
			{
				if (m_ConnectionPoint == null)
					Init();
				_IRevCheckRunTableEvents_SinkHelper EventSinkHelper = new _IRevCheckRunTableEvents_SinkHelper();
				int tmpCookie = 0;
				m_ConnectionPoint.Advise(EventSinkHelper, out tmpCookie);
				EventSinkHelper.m_dwCookie = tmpCookie;
				EventSinkHelper.m_OnRowUpdateDelegate = A_1;
				m_aEventSinkHelpers.Add(EventSinkHelper);
			}
		}

		/// <summary>
		/// Removes the first OnRowUpdate match; only removing the last helper of any event releases
		/// the connection point.
		/// </summary>
		public void remove_OnRowUpdate(_IRevCheckRunTableEvents_OnRowUpdateEventHandler A_1)
		{
			lock (this)
				{
				if (m_aEventSinkHelpers != null)
				{
					int Count = m_aEventSinkHelpers.Count;

					for (int index = 0; index < Count; index++)
					{
						_IRevCheckRunTableEvents_SinkHelper EventSinkHelper = (_IRevCheckRunTableEvents_SinkHelper)m_aEventSinkHelpers[index];

						if (EventSinkHelper.m_OnRowUpdateDelegate != null && EventSinkHelper.m_OnRowUpdateDelegate.Equals(A_1))
						{
							m_aEventSinkHelpers.RemoveAt(index);
							m_ConnectionPoint.Unadvise(EventSinkHelper.m_dwCookie);
							if (Count == 1)
							{
								System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
								m_ConnectionPoint = null;
								m_aEventSinkHelpers = null;
							}
							break;
						}
					}
				}
			}
		}

		/// <summary>
		/// The cast makes construction throw at once for an object that does not offer
		/// IConnectionPointContainer, rather than on the first add.
		/// </summary>
		public _IRevCheckRunTableEvents_EventProvider(System.Object A_1)
		{
			m_wkConnectionPointContainer = new System.WeakReference((System.Runtime.InteropServices.ComTypes.IConnectionPointContainer)A_1, false);
		}

		/// <summary>
		/// Only suppresses finalization; it does not unadvise or release anything, so handlers stay
		/// connected until each one is removed.
		/// </summary>
		public void Dispose()
		{
			GC.SuppressFinalize(this);
		}
	}

	/// <summary>
	/// Same scheme for the extension events: two session events share one connection point, helper
	/// list and lock.
	/// </summary>
	internal sealed class _IRevEngineExtensionEvents_EventProvider : _IRevEngineExtensionEvents_Event, System.IDisposable
	{
		private System.WeakReference m_wkConnectionPointContainer;
		private System.Collections.ArrayList m_aEventSinkHelpers;
		private System.Runtime.InteropServices.ComTypes.IConnectionPoint m_ConnectionPoint;

		/// <summary>
		/// Works like the table provider's Init but resolves the connection point for this
		/// interface's ID.
		/// </summary>
		private void Init()
		{
			System.Runtime.InteropServices.ComTypes.IConnectionPoint ConnectionPoint = null;
			System.Guid IID_ConnectionPoint = new System.Guid(new byte[] { 0x9A, 0x7C, 0x88, 0xAA, 0x00, 0x77, 0xB1, 0x41, 0x83, 0x54, 0xCA, 0x59, 0x95, 0xFD, 0xCD, 0x05 });// ESRI.ArcGIS.ReviewerEngine._IRevEngineExtensionEvents
			((System.Runtime.InteropServices.ComTypes.IConnectionPointContainer)m_wkConnectionPointContainer.Target).FindConnectionPoint(ref IID_ConnectionPoint, out ConnectionPoint);
			m_ConnectionPoint = (System.Runtime.InteropServices.ComTypes.IConnectionPoint)ConnectionPoint;
			m_aEventSinkHelpers = new System.Collections.ArrayList();
		}

		/// <summary>
		/// Each call advises a new helper carrying only the OnStartSession delegate.
		/// </summary>
		public void add_OnStartSession(_IRevEngineExtensionEvents_OnStartSessionEventHandler A_1)
		{
			lock (this)
			{
				if (m_ConnectionPoint == null)
					Init();
				_IRevEngineExtensionEvents_SinkHelper EventSinkHelper = new _IRevEngineExtensionEvents_SinkHelper();
				int tmpCookie = 0;
				m_ConnectionPoint.Advise(EventSinkHelper, out tmpCookie);
				EventSinkHelper.m_dwCookie = tmpCookie;
				EventSinkHelper.m_OnStartSessionDelegate = A_1;
				m_aEventSinkHelpers.Add(EventSinkHelper);
			}
		}

		/// <summary>
		/// Drops the first helper whose start-session delegate equals the handler and unadvises its
		/// cookie.
		/// </summary>
		public void remove_OnStartSession(_IRevEngineExtensionEvents_OnStartSessionEventHandler A_1)
		{
			lock (this)
				{
				if (m_aEventSinkHelpers != null)
				{
					int Count = m_aEventSinkHelpers.Count;

					for (int index = 0; index < Count; index++)
					{
						_IRevEngineExtensionEvents_SinkHelper EventSinkHelper = (_IRevEngineExtensionEvents_SinkHelper)m_aEventSinkHelpers[index];

						if (EventSinkHelper.m_OnStartSessionDelegate != null && EventSinkHelper.m_OnStartSessionDelegate.Equals(A_1))
						{
							m_aEventSinkHelpers.RemoveAt(index);
							m_ConnectionPoint.Unadvise(EventSinkHelper.m_dwCookie);
							if (Count == 1)
							{
								System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
								m_ConnectionPoint = null;
								m_aEventSinkHelpers = null;
							}
							break;
						}
					}
				}
			}
		}

		/// <summary>
		/// Each call advises a new helper carrying only the OnStopSession delegate.
		/// </summary>
		public void add_OnStopSession(_IRevEngineExtensionEvents_OnStopSessionEventHandler A_1)
		{
			lock (this)
			{
				if (m_ConnectionPoint == null)
					Init();
				_IRevEngineExtensionEvents_SinkHelper EventSinkHelper = new _IRevEngineExtensionEvents_SinkHelper();
				int tmpCookie = 0;
				m_ConnectionPoint.Advise(EventSinkHelper, out tmpCookie);
				EventSinkHelper.m_dwCookie = tmpCookie;
				EventSinkHelper.m_OnStopSessionDelegate = A_1;
				m_aEventSinkHelpers.Add(EventSinkHelper);
			}
		}

		/// <summary>
		/// Mirror of the start-session removal, for stop-session handlers.
		/// </summary>
		public void remove_OnStopSession(_IRevEngineExtensionEvents_OnStopSessionEventHandler A_1)
		{
			lock (this)
				{
				if (m_aEventSinkHelpers != null)
				{
					int Count = m_aEventSinkHelpers.Count;

					for (int index = 0; index < Count; index++)
					{
						_IRevEngineExtensionEvents_SinkHelper EventSinkHelper = (_IRevEngineExtensionEvents_SinkHelper)m_aEventSinkHelpers[index];

						if (EventSinkHelper.m_OnStopSessionDelegate != null && EventSinkHelper.m_OnStopSessionDelegate.Equals(A_1))
						{
							m_aEventSinkHelpers.RemoveAt(index);
							m_ConnectionPoint.Unadvise(EventSinkHelper.m_dwCookie);
							// As in the table provider, one start and one stop handler keep the
							// connection open until the second of them is removed.
							if (Count == 1)
							{
								System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
								m_ConnectionPoint = null;
								m_aEventSinkHelpers = null;
							}
							break;
						}
					}
				}
			}
		}

		/// <summary>
		/// Keeps only a weak reference, so the caller must hold the container for as long as
		/// handlers are being added.
		/// </summary>
		public _IRevEngineExtensionEvents_EventProvider(System.Object A_1)
		{
			m_wkConnectionPointContainer = new System.WeakReference((System.Runtime.InteropServices.ComTypes.IConnectionPointContainer)A_1, false);
		}

		/// <summary>
		/// Does no unadvise, so removing each handler is the only way the connection point gets
		/// released.
		/// </summary>
		public void Dispose()
		{
			GC.SuppressFinalize(this);
		}
	}
}
