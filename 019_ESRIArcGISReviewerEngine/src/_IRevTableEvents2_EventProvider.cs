/*
 * Exposes the source object's table events as .NET events by subscribing COM sink helpers to its
 * connection point. Every handler added gets its own sink helper, advised separately, and that
 * helper's cookie is kept for unadvising later. The connection point is looked up lazily on the
 * first subscription. It is released when the last helper is removed, so a later subscription
 * starts over through Init. Adds and removes are serialized by locking on the provider instance.
 */
using System;
using System.Collections;
using System.Reflection;
using System.Runtime.InteropServices;
using System.Runtime.InteropServices.ComTypes;

namespace ESRI.ArcGIS.ReviewerEngine
{
    internal sealed partial class _IRevTableEvents2_EventProvider : _IRevTableEvents2_Event, IDisposable
    {
        /// <summary>
        /// Interface identifier passed to FindConnectionPoint to pick which outgoing interface the
        /// helpers are advised on.
        /// </summary>
        private static readonly Guid EventsInterfaceId = new Guid("35383D3B-7CF4-4CE7-8C9C-F8450A4A07CF");

        /// <summary>
        /// Held weakly so the provider does not keep the event source alive; if the target has been
        /// collected, Init's call on the null Target throws.
        /// </summary>
        private WeakReference m_wkConnectionPointContainer;
        /// <summary>
        /// Advised helpers in subscription order; null until the first add and again after the last
        /// one is removed.
        /// </summary>
        private ArrayList m_aEventSinkHelpers;
        private IConnectionPoint m_ConnectionPoint;

        public _IRevTableEvents2_EventProvider(object container)
        {
            // The cast runs at construction, so an object that is not a connection point container
            // fails here with InvalidCastException rather than at first subscription.
            m_wkConnectionPointContainer = new WeakReference((IConnectionPointContainer)container, false);
        }

        private void Init()
        {
            IConnectionPoint connectionPoint = null;
            Guid interfaceId = EventsInterfaceId;
            ((IConnectionPointContainer)m_wkConnectionPointContainer.Target).FindConnectionPoint(ref interfaceId, out connectionPoint);
            m_ConnectionPoint = connectionPoint;
            // A fresh list per Init, matching the fresh connection point.
            m_aEventSinkHelpers = new ArrayList();
        }

        private void AddSink(Action<_IRevTableEvents2_SinkHelper> assign)
        {
            lock (this)
            {
                // A null connection point means nothing is advised yet, or everything was
                // unadvised and released.
                if (m_ConnectionPoint == null)
                {
                    Init();
                }
                _IRevTableEvents2_SinkHelper helper = new _IRevTableEvents2_SinkHelper();
                int cookie = 0;
                m_ConnectionPoint.Advise(helper, out cookie);
                // The cookie returned by Advise is the only handle Unadvise accepts, so it is
                // stored on the helper.
                helper.m_dwCookie = cookie;
                // The delegate is stored only after Advise succeeds, so a failing Advise adds
                // nothing to the list.
                assign(helper);
                m_aEventSinkHelpers.Add(helper);
            }
        }

        private void RemoveSink(Func<_IRevTableEvents2_SinkHelper, Delegate> select, Delegate handler)
        {
            lock (this)
            {
                if (m_aEventSinkHelpers == null)
                {
                    return;
                }
                // Captured before removal; the stale value is harmless because the loop breaks
                // right after removing.
                int count = m_aEventSinkHelpers.Count;
                for (int i = 0; i < count; i++)
                {
                    _IRevTableEvents2_SinkHelper helper = (_IRevTableEvents2_SinkHelper)m_aEventSinkHelpers[i];
                    Delegate current = select(helper);
                    // Only the selected event's slot is compared, so a handler is removed only
                    // through the event it was added to; the first match goes, and a handler added
                    // twice needs two removals.
                    if (current != null && current.Equals(handler))
                    {
                        m_aEventSinkHelpers.RemoveAt(i);
                        m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                        // Example: with one helper, count is 1, the list is now empty, and
                        // everything is released; with two, count is 2 and the connection stays.
                        if (count <= 1)
                        {
                            Marshal.ReleaseComObject(m_ConnectionPoint);
                            m_ConnectionPoint = null;
                            m_aEventSinkHelpers = null;
                        }
                        break;
                    }
                }
            }
        }

        public event _IRevTableEvents_InitTableEventHandler InitTable
        {
            // Every add advises a new helper, so three handlers on this event mean three COM
            // connections.
            add { AddSink(h => h.m_InitTableDelegate = value); }
            remove { RemoveSink(h => h.m_InitTableDelegate, value); }
        }

        public event _IRevTableEvents_OnRowAddEventHandler OnRowAdd
        {
            add { AddSink(h => h.m_OnRowAddDelegate = value); }
            remove { RemoveSink(h => h.m_OnRowAddDelegate, value); }
        }

        public event _IRevTableEvents_OnRowDeleteEventHandler OnRowDelete
        {
            add { AddSink(h => h.m_OnRowDeleteDelegate = value); }
            remove { RemoveSink(h => h.m_OnRowDeleteDelegate, value); }
        }

        public event _IRevTableEvents_OnRowUpdateEventHandler OnRowUpdate
        {
            add { AddSink(h => h.m_OnRowUpdateDelegate = value); }
            remove { RemoveSink(h => h.m_OnRowUpdateDelegate, value); }
        }

        public event _IRevTableEvents2_OnBeforeStartEditOperationEventHandler OnBeforeStartEditOperation
        {
            add { AddSink(h => h.m_OnBeforeStartEditOperationDelegate = value); }
            remove { RemoveSink(h => h.m_OnBeforeStartEditOperationDelegate, value); }
        }

        public event _IRevTableEvents2_OnAfterStartEditOperationEventHandler OnAfterStartEditOperation
        {
            add { AddSink(h => h.m_OnAfterStartEditOperationDelegate = value); }
            remove { RemoveSink(h => h.m_OnAfterStartEditOperationDelegate, value); }
        }

        public event _IRevTableEvents2_OnBeforeStopEditOperationEventHandler OnBeforeStopEditOperation
        {
            add { AddSink(h => h.m_OnBeforeStopEditOperationDelegate = value); }
            remove { RemoveSink(h => h.m_OnBeforeStopEditOperationDelegate, value); }
        }

        public event _IRevTableEvents2_OnAfterStopEditOperationEventHandler OnAfterStopEditOperation
        {
            add { AddSink(h => h.m_OnAfterStopEditOperationDelegate = value); }
            remove { RemoveSink(h => h.m_OnAfterStopEditOperationDelegate, value); }
        }

        public event _IRevTableEvents2_OnAbortEditOperationEventHandler OnAbortEditOperation
        {
            add { AddSink(h => h.m_OnAbortEditOperationDelegate = value); }
            remove { RemoveSink(h => h.m_OnAbortEditOperationDelegate, value); }
        }

        public event _IRevTableEvents2_OnBeforeFieldUpdateEventHandler OnBeforeFieldUpdate
        {
            add { AddSink(h => h.m_OnBeforeFieldUpdateDelegate = value); }
            remove { RemoveSink(h => h.m_OnBeforeFieldUpdateDelegate, value); }
        }

        public event _IRevTableEvents2_OnAfterFieldUpdateEventHandler OnAfterFieldUpdate
        {
            add { AddSink(h => h.m_OnAfterFieldUpdateDelegate = value); }
            remove { RemoveSink(h => h.m_OnAfterFieldUpdateDelegate, value); }
        }

        public void Dispose()
        {
            // Runs the finalization logic through reflection, invoking Finalize on this instance.
            typeof(object).GetMethod("Finalize", BindingFlags.NonPublic | BindingFlags.Instance).Invoke(this, null);
            // Keeps the garbage collector from finalizing the instance again after Dispose.
            GC.SuppressFinalize(this);
        }
    }
}
