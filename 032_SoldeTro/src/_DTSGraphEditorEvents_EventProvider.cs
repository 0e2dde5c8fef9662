namespace SoldeTro {
    using System;
    using System.Threading;
    using System.Collections;
    using System.Runtime.InteropServices;
    using System.Runtime.InteropServices.ComTypes;
    
    
    /// <summary>
    /// Event provider that connects delegates to the editor's COM connection point.
    /// </summary>
    internal sealed partial class _DTSGraphEditorEvents_EventProvider : SoldeTro._DTSGraphEditorEvents_Event, IDisposable {
        // Store the COM connection point container object.
        private IConnectionPointContainer m_ConnectionPointContainer;
        
        // Store connection points' event sink helpers.
        private ArrayList m_aEventSinkHelpers;
        
        /// <summary>
        /// This is null until the first handler is added and again after the last is removed. It is
        /// set and cleared together with m_aEventSinkHelpers, always under the lock on this
        /// instance.
        /// </summary>
        private IConnectionPoint m_ConnectionPoint;
        
        /// <summary>
        /// Obtains the connection point for the editor's event interface from the container passed
        /// to the constructor, and starts an empty helper list. It is called only from the add
        /// accessors, while the lock is held, and only when the connection point is null.
        /// </summary>
        private void Init() {
            IConnectionPoint pConnPoint = null;
            // Get the container's connection point for the source interface.
            System.Guid g = new System.Guid(new byte[] {
                        188,
                        79,
                        224,
                        186,
                        253,
                        225,
                        9,
                        66,
                        168,
                        106,
                        213,
                        72,
                        153,
                        199,
                        137,
                        252});
            // The 16 bytes form the source interface ID in the layout Guid(byte[]) expects, and
            // that constructor needs exactly 16 bytes. If the container has no connection point
            // for this ID, the failure surfaces as an exception. Both fields then stay null and
            // the next add tries again.
            m_ConnectionPointContainer.FindConnectionPoint(ref g, out pConnPoint);
            m_ConnectionPoint = ((System.Runtime.InteropServices.ComTypes.IConnectionPoint)(pConnPoint));
            // A fresh list is made each time, since the remove accessors set it to null when they
            // release the connection point.
            m_aEventSinkHelpers = new ArrayList();
        }
        
        /// <summary>
        /// Each handler added here is backed by its own advised sink and cookie. Removing it
        /// unadvises that sink, and removing the last handler of any event releases the connection
        /// point.
        /// </summary>
        public event SoldeTro._DTSGraphEditorEvents_leftMouseDownOnObjectEventHandler leftMouseDownOnObject {
            add {
                _DTSGraphEditorEvents_SinkHelper pSinkHelper;
                int dwCookie;
                // Lock the current object
                bool lockTaken = false;
                try {
                    // All accessors of every event lock the same instance. Adds and removes are
                    // therefore serialized across events, and the shared list and connection point
                    // are never changed by two threads at once. Other code that locks this
                    // provider object contends for the same monitor.
                    System.Threading.Monitor.Enter(this, ref lockTaken);
                    // If the connection point is not created, do that here.
                    if ((m_ConnectionPoint == null)) {
                        // The connection point is fetched lazily on the first add, and again on
                        // the first add after the last remove released it. A null connection point
                        // always coincides with a null list, so Init also supplies the list used
                        // below.
                        Init();
                    }
                    // Create an event sink for the incoming call.
                    pSinkHelper = new _DTSGraphEditorEvents_SinkHelper();
                    dwCookie = 0;
                    // Advise the connection point to call our event sink.
                    m_ConnectionPoint.Advise(pSinkHelper, out dwCookie);
                    // The cookie must be kept with its helper, because it is the only way the
                    // remove accessor can undo this Advise. If Advise throws, the helper is never
                    // stored and the finally still releases the lock.
                    pSinkHelper.m_dwCookie = dwCookie;
                    // Each subscription gets its own helper and its own Advise. Adding the same
                    // delegate twice creates two advised sinks, and two removes are needed to undo
                    // both.
                    pSinkHelper.m_leftMouseDownOnObjectDelegate = value;
                    // Store the sink helper to the array list of helper objects as well as the delegate object.
                    this.m_aEventSinkHelpers.Add(pSinkHelper);
                }
                finally {
                    // lockTaken is true only once Enter has acquired the monitor. The finally
                    // therefore never exits a monitor this thread does not hold, which would throw
                    // SynchronizationLockException.
                    if (lockTaken) {
                        System.Threading.Monitor.Exit(this);
                    }
                }
            }
            remove {
                int index;
                int nCount;
                _DTSGraphEditorEvents_SinkHelper pSinkHelper;
                // Lock the current object
                bool lockTaken = false;
                try {
                    System.Threading.Monitor.Enter(this, ref lockTaken);
                    // The list is null before any handler has been added and after the last one
                    // was removed. Removing in that state does nothing and makes no COM call.
                    if ((this.m_aEventSinkHelpers != null)) {
                        // The count is taken once before the loop and stays the size before
                        // removal, which the release test below relies on.
                        nCount = this.m_aEventSinkHelpers.Count;
                        // Search the list of event helpers for the one that is handling the event that is being unadvised and remove from tracking list.
                        for (index = 0; index < nCount; index = (index + 1)) {
                            // Every entry is a sink helper, because the add accessors are the only
                            // code here that adds to the list.
                            pSinkHelper = ((_DTSGraphEditorEvents_SinkHelper)(this.m_aEventSinkHelpers[index]));
                            // Delegate equality compares target and method, and for combined
                            // delegates the whole invocation list. Removing a handler therefore
                            // needs a delegate equal to the one added. The null test skips helpers
                            // whose field for this event was never set, such as those added
                            // through other events. A null value never matches, so removing null
                            // does nothing.
                            if (((pSinkHelper.m_leftMouseDownOnObjectDelegate != null) 
                                        && pSinkHelper.m_leftMouseDownOnObjectDelegate.Equals(value))) {
                                // The helper leaves the tracking list before Unadvise runs, so the
                                // list never holds a helper whose cookie has already been handed
                                // back to the component.
                                this.m_aEventSinkHelpers.RemoveAt(index);
                                // The cookie returned by Advise in the add accessor is the key the
                                // connection point uses to find this sink. Unadvising it ends that
                                // one registration only.
                                m_ConnectionPoint.Unadvise(pSinkHelper.m_dwCookie);
                                // nCount was read before RemoveAt, so this test is true only when
                                // the helper just removed was the last one tracked for any event
                                // on this provider. With three subscriptions, the first two
                                // removals see nCount 3 and 2 and keep the connection point. The
                                // third sees 1 and releases it.
                                if ((nCount <= 1)) {
                                    // ReleaseComObject drops the runtime wrapper's reference to
                                    // the connection point. The field is cleared next so nothing
                                    // calls through the released wrapper, and the next add obtains
                                    // a new one through Init.
                                    System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
                                    this.m_ConnectionPoint = null;
                                    // Clearing the list as well keeps the rule that the list and
                                    // the connection point are both null or both set. A later
                                    // remove then skips all work through the null test above.
                                    this.m_aEventSinkHelpers = null;
                                }
                                // Leaving at once is required. RemoveAt has shifted later entries
                                // down and nCount is now one too high, so continuing would skip an
                                // entry and read past the end. Only the first matching helper is
                                // removed per call.
                                break;
                            }
                        }
                    }
                }
                finally {
                    if (lockTaken) {
                        System.Threading.Monitor.Exit(this);
                    }
                }
            }
        }
        
        /// <summary>
        /// Same scheme as leftMouseDownOnObject: one advised sink per handler, stored with its
        /// cookie. The shared connection point is released when the last tracked handler of any
        /// event goes.
        /// </summary>
        public event SoldeTro._DTSGraphEditorEvents_leftMouseUpOnObjectEventHandler leftMouseUpOnObject {
            add {
                _DTSGraphEditorEvents_SinkHelper pSinkHelper;
                int dwCookie;
                // Lock the current object
                bool lockTaken = false;
                try {
                    System.Threading.Monitor.Enter(this, ref lockTaken);
                    // If the connection point is not created, do that here.
                    if ((m_ConnectionPoint == null)) {
                        Init();
                    }
                    // Create an event sink for the incoming call.
                    pSinkHelper = new _DTSGraphEditorEvents_SinkHelper();
                    dwCookie = 0;
                    // Advise the connection point to call our event sink.
                    m_ConnectionPoint.Advise(pSinkHelper, out dwCookie);
                    pSinkHelper.m_dwCookie = dwCookie;
                    // Only this event's field is set here. That is what lets the remove accessor
                    // tell these helpers apart from those of other events in the shared list.
                    pSinkHelper.m_leftMouseUpOnObjectDelegate = value;
                    // Store the sink helper to the array list of helper objects as well as the delegate object.
                    this.m_aEventSinkHelpers.Add(pSinkHelper);
                }
                finally {
                    if (lockTaken) {
                        System.Threading.Monitor.Exit(this);
                    }
                }
            }
            remove {
                int index;
                int nCount;
                _DTSGraphEditorEvents_SinkHelper pSinkHelper;
                // Lock the current object
                bool lockTaken = false;
                try {
                    System.Threading.Monitor.Enter(this, ref lockTaken);
                    if ((this.m_aEventSinkHelpers != null)) {
                        nCount = this.m_aEventSinkHelpers.Count;
                        // Search the list of event helpers for the one that is handling the event that is being unadvised and remove from tracking list.
                        for (index = 0; index < nCount; index = (index + 1)) {
                            pSinkHelper = ((_DTSGraphEditorEvents_SinkHelper)(this.m_aEventSinkHelpers[index]));
                            if (((pSinkHelper.m_leftMouseUpOnObjectDelegate != null) 
                                        && pSinkHelper.m_leftMouseUpOnObjectDelegate.Equals(value))) {
                                this.m_aEventSinkHelpers.RemoveAt(index);
                                m_ConnectionPoint.Unadvise(pSinkHelper.m_dwCookie);
                                // True only when this was the sole helper left. Removing a
                                // leftMouseUpOnObject handler while handlers of other events
                                // remain keeps the connection point alive.
                                if ((nCount <= 1)) {
                                    System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
                                    this.m_ConnectionPoint = null;
                                    this.m_aEventSinkHelpers = null;
                                }
                                // Stops after the first match, so any further equal handler added
                                // earlier stays advised until another remove.
                                break;
                            }
                        }
                    }
                }
                finally {
                    if (lockTaken) {
                        System.Threading.Monitor.Exit(this);
                    }
                }
            }
        }
        
        /// <summary>
        /// Handlers for rightMouseDownOnObject share the single connection point and helper list
        /// with every other event of this provider.
        /// </summary>
        public event SoldeTro._DTSGraphEditorEvents_rightMouseDownOnObjectEventHandler rightMouseDownOnObject {
            add {
                _DTSGraphEditorEvents_SinkHelper pSinkHelper;
                int dwCookie;
                // Lock the current object
                bool lockTaken = false;
                try {
                    System.Threading.Monitor.Enter(this, ref lockTaken);
                    // If the connection point is not created, do that here.
                    if ((m_ConnectionPoint == null)) {
                        // After a full release by any remove accessor, this re-runs Init and the
                        // container is asked again for the connection point.
                        Init();
                    }
                    // Create an event sink for the incoming call.
                    pSinkHelper = new _DTSGraphEditorEvents_SinkHelper();
                    dwCookie = 0;
                    // Advise the connection point to call our event sink.
                    m_ConnectionPoint.Advise(pSinkHelper, out dwCookie);
                    pSinkHelper.m_dwCookie = dwCookie;
                    pSinkHelper.m_rightMouseDownOnObjectDelegate = value;
                    // Store the sink helper to the array list of helper objects as well as the delegate object.
                    this.m_aEventSinkHelpers.Add(pSinkHelper);
                }
                finally {
                    if (lockTaken) {
                        System.Threading.Monitor.Exit(this);
                    }
                }
            }
            remove {
                int index;
                int nCount;
                _DTSGraphEditorEvents_SinkHelper pSinkHelper;
                // Lock the current object
                bool lockTaken = false;
                try {
                    System.Threading.Monitor.Enter(this, ref lockTaken);
                    if ((this.m_aEventSinkHelpers != null)) {
                        nCount = this.m_aEventSinkHelpers.Count;
                        // Search the list of event helpers for the one that is handling the event that is being unadvised and remove from tracking list.
                        for (index = 0; index < nCount; index = (index + 1)) {
                            pSinkHelper = ((_DTSGraphEditorEvents_SinkHelper)(this.m_aEventSinkHelpers[index]));
                            // Matching is by delegate equality, not by reference, so an equal
                            // delegate created anew will remove a handler added earlier.
                            if (((pSinkHelper.m_rightMouseDownOnObjectDelegate != null) 
                                        && pSinkHelper.m_rightMouseDownOnObjectDelegate.Equals(value))) {
                                this.m_aEventSinkHelpers.RemoveAt(index);
                                m_ConnectionPoint.Unadvise(pSinkHelper.m_dwCookie);
                                // With two helpers tracked, nCount is 2 here and the connection
                                // point survives. Only the removal that starts from a count of 1
                                // releases it.
                                if ((nCount <= 1)) {
                                    System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
                                    this.m_ConnectionPoint = null;
                                    this.m_aEventSinkHelpers = null;
                                }
                                break;
                            }
                        }
                    }
                }
                finally {
                    if (lockTaken) {
                        System.Threading.Monitor.Exit(this);
                    }
                }
            }
        }
        
        /// <summary>
        /// Adding a rightMouseUpOnObject handler always makes one Advise call on the component.
        /// Removing it makes one Unadvise call, and only when it is found.
        /// </summary>
        public event SoldeTro._DTSGraphEditorEvents_rightMouseUpOnObjectEventHandler rightMouseUpOnObject {
            add {
                _DTSGraphEditorEvents_SinkHelper pSinkHelper;
                int dwCookie;
                // Lock the current object
                bool lockTaken = false;
                try {
                    System.Threading.Monitor.Enter(this, ref lockTaken);
                    // If the connection point is not created, do that here.
                    if ((m_ConnectionPoint == null)) {
                        Init();
                    }
                    // Create an event sink for the incoming call.
                    pSinkHelper = new _DTSGraphEditorEvents_SinkHelper();
                    dwCookie = 0;
                    // Advise the connection point to call our event sink.
                    m_ConnectionPoint.Advise(pSinkHelper, out dwCookie);
                    // The cookie ties this helper to its registration and is handed back unchanged
                    // in the remove accessor.
                    pSinkHelper.m_dwCookie = dwCookie;
                    pSinkHelper.m_rightMouseUpOnObjectDelegate = value;
                    // Store the sink helper to the array list of helper objects as well as the delegate object.
                    this.m_aEventSinkHelpers.Add(pSinkHelper);
                }
                finally {
                    if (lockTaken) {
                        System.Threading.Monitor.Exit(this);
                    }
                }
            }
            remove {
                int index;
                int nCount;
                _DTSGraphEditorEvents_SinkHelper pSinkHelper;
                // Lock the current object
                bool lockTaken = false;
                try {
                    System.Threading.Monitor.Enter(this, ref lockTaken);
                    // Skips all work when nothing is tracked, including before any add and after
                    // the last release.
                    if ((this.m_aEventSinkHelpers != null)) {
                        nCount = this.m_aEventSinkHelpers.Count;
                        // Search the list of event helpers for the one that is handling the event that is being unadvised and remove from tracking list.
                        for (index = 0; index < nCount; index = (index + 1)) {
                            pSinkHelper = ((_DTSGraphEditorEvents_SinkHelper)(this.m_aEventSinkHelpers[index]));
                            if (((pSinkHelper.m_rightMouseUpOnObjectDelegate != null) 
                                        && pSinkHelper.m_rightMouseUpOnObjectDelegate.Equals(value))) {
                                this.m_aEventSinkHelpers.RemoveAt(index);
                                m_ConnectionPoint.Unadvise(pSinkHelper.m_dwCookie);
                                if ((nCount <= 1)) {
                                    System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
                                    this.m_ConnectionPoint = null;
                                    this.m_aEventSinkHelpers = null;
                                }
                                // Leaving here also avoids indexing past the end, since RemoveAt
                                // shortened the list that nCount still describes.
                                break;
                            }
                        }
                    }
                }
                finally {
                    if (lockTaken) {
                        System.Threading.Monitor.Exit(this);
                    }
                }
            }
        }
        
        /// <summary>
        /// doubleClickOnObject handlers follow the same add and remove rules as the other events,
        /// under the same lock.
        /// </summary>
        public event SoldeTro._DTSGraphEditorEvents_doubleClickOnObjectEventHandler doubleClickOnObject {
            add {
                _DTSGraphEditorEvents_SinkHelper pSinkHelper;
                int dwCookie;
                // Lock the current object
                bool lockTaken = false;
                try {
                    System.Threading.Monitor.Enter(this, ref lockTaken);
                    // If the connection point is not created, do that here.
                    if ((m_ConnectionPoint == null)) {
                        Init();
                    }
                    // Create an event sink for the incoming call.
                    pSinkHelper = new _DTSGraphEditorEvents_SinkHelper();
                    dwCookie = 0;
                    // Advise the connection point to call our event sink.
                    m_ConnectionPoint.Advise(pSinkHelper, out dwCookie);
                    pSinkHelper.m_dwCookie = dwCookie;
                    // The delegate is stored after Advise, so a failed Advise leaves no helper in
                    // the list and nothing for remove to find.
                    pSinkHelper.m_doubleClickOnObjectDelegate = value;
                    // Store the sink helper to the array list of helper objects as well as the delegate object.
                    this.m_aEventSinkHelpers.Add(pSinkHelper);
                }
                finally {
                    if (lockTaken) {
                        System.Threading.Monitor.Exit(this);
                    }
                }
            }
            remove {
                int index;
                int nCount;
                _DTSGraphEditorEvents_SinkHelper pSinkHelper;
                // Lock the current object
                bool lockTaken = false;
                try {
                    System.Threading.Monitor.Enter(this, ref lockTaken);
                    if ((this.m_aEventSinkHelpers != null)) {
                        nCount = this.m_aEventSinkHelpers.Count;
                        // Search the list of event helpers for the one that is handling the event that is being unadvised and remove from tracking list.
                        for (index = 0; index < nCount; index = (index + 1)) {
                            pSinkHelper = ((_DTSGraphEditorEvents_SinkHelper)(this.m_aEventSinkHelpers[index]));
                            // A helper added for another event has no doubleClickOnObject delegate
                            // set, so the null test passes over it.
                            if (((pSinkHelper.m_doubleClickOnObjectDelegate != null) 
                                        && pSinkHelper.m_doubleClickOnObjectDelegate.Equals(value))) {
                                this.m_aEventSinkHelpers.RemoveAt(index);
                                m_ConnectionPoint.Unadvise(pSinkHelper.m_dwCookie);
                                if ((nCount <= 1)) {
                                    System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
                                    this.m_ConnectionPoint = null;
                                    // Cleared together with the connection point so the two stay
                                    // in step for the next Init.
                                    this.m_aEventSinkHelpers = null;
                                }
                                break;
                            }
                        }
                    }
                }
                finally {
                    if (lockTaken) {
                        System.Threading.Monitor.Exit(this);
                    }
                }
            }
        }
        
        /// <summary>
        /// Each mouseMoveOnObject handler holds a separate registration with the component through
        /// its own helper.
        /// </summary>
        public event SoldeTro._DTSGraphEditorEvents_mouseMoveOnObjectEventHandler mouseMoveOnObject {
            add {
                _DTSGraphEditorEvents_SinkHelper pSinkHelper;
                int dwCookie;
                // Lock the current object
                bool lockTaken = false;
                try {
                    // Enter with lockTaken records whether the lock was really taken, which the
                    // finally below relies on.
                    System.Threading.Monitor.Enter(this, ref lockTaken);
                    // If the connection point is not created, do that here.
                    if ((m_ConnectionPoint == null)) {
                        Init();
                    }
                    // Create an event sink for the incoming call.
                    pSinkHelper = new _DTSGraphEditorEvents_SinkHelper();
                    dwCookie = 0;
                    // Advise the connection point to call our event sink.
                    m_ConnectionPoint.Advise(pSinkHelper, out dwCookie);
                    pSinkHelper.m_dwCookie = dwCookie;
                    pSinkHelper.m_mouseMoveOnObjectDelegate = value;
                    // Store the sink helper to the array list of helper objects as well as the delegate object.
                    this.m_aEventSinkHelpers.Add(pSinkHelper);
                }
                finally {
                    if (lockTaken) {
                        System.Threading.Monitor.Exit(this);
                    }
                }
            }
            remove {
                int index;
                int nCount;
                _DTSGraphEditorEvents_SinkHelper pSinkHelper;
                // Lock the current object
                bool lockTaken = false;
                try {
                    System.Threading.Monitor.Enter(this, ref lockTaken);
                    if ((this.m_aEventSinkHelpers != null)) {
                        nCount = this.m_aEventSinkHelpers.Count;
                        // Search the list of event helpers for the one that is handling the event that is being unadvised and remove from tracking list.
                        for (index = 0; index < nCount; index = (index + 1)) {
                            pSinkHelper = ((_DTSGraphEditorEvents_SinkHelper)(this.m_aEventSinkHelpers[index]));
                            // A handler never added here, or added to a different event, matches
                            // nothing, and the call returns without touching the component.
                            if (((pSinkHelper.m_mouseMoveOnObjectDelegate != null) 
                                        && pSinkHelper.m_mouseMoveOnObjectDelegate.Equals(value))) {
                                this.m_aEventSinkHelpers.RemoveAt(index);
                                m_ConnectionPoint.Unadvise(pSinkHelper.m_dwCookie);
                                if ((nCount <= 1)) {
                                    // This drops only this provider's wrapper reference.
                                    // m_ConnectionPointContainer is kept, so a later add can find
                                    // the connection point again.
                                    System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
                                    this.m_ConnectionPoint = null;
                                    this.m_aEventSinkHelpers = null;
                                }
                                break;
                            }
                        }
                    }
                }
                finally {
                    if (lockTaken) {
                        System.Threading.Monitor.Exit(this);
                    }
                }
            }
        }
        
        /// <summary>
        /// layoutPropertyChange uses the shared helper list, and each entry carries the delegate
        /// for exactly the event it was added through.
        /// </summary>
        public event SoldeTro._DTSGraphEditorEvents_layoutPropertyChangeEventHandler layoutPropertyChange {
            add {
                _DTSGraphEditorEvents_SinkHelper pSinkHelper;
                int dwCookie;
                // Lock the current object
                bool lockTaken = false;
                try {
                    System.Threading.Monitor.Enter(this, ref lockTaken);
                    // If the connection point is not created, do that here.
                    if ((m_ConnectionPoint == null)) {
                        // Init runs under the lock, so two threads adding the first handlers at
                        // once still obtain the connection point only once.
                        Init();
                    }
                    // Create an event sink for the incoming call.
                    pSinkHelper = new _DTSGraphEditorEvents_SinkHelper();
                    dwCookie = 0;
                    // Advise the connection point to call our event sink.
                    m_ConnectionPoint.Advise(pSinkHelper, out dwCookie);
                    pSinkHelper.m_dwCookie = dwCookie;
                    pSinkHelper.m_layoutPropertyChangeDelegate = value;
                    // Store the sink helper to the array list of helper objects as well as the delegate object.
                    this.m_aEventSinkHelpers.Add(pSinkHelper);
                }
                finally {
                    if (lockTaken) {
                        System.Threading.Monitor.Exit(this);
                    }
                }
            }
            remove {
                int index;
                int nCount;
                _DTSGraphEditorEvents_SinkHelper pSinkHelper;
                // Lock the current object
                bool lockTaken = false;
                try {
                    System.Threading.Monitor.Enter(this, ref lockTaken);
                    if ((this.m_aEventSinkHelpers != null)) {
                        nCount = this.m_aEventSinkHelpers.Count;
                        // Search the list of event helpers for the one that is handling the event that is being unadvised and remove from tracking list.
                        for (index = 0; index < nCount; index = (index + 1)) {
                            pSinkHelper = ((_DTSGraphEditorEvents_SinkHelper)(this.m_aEventSinkHelpers[index]));
                            // Combined delegates compare by their whole invocation list. Removing
                            // a single handler will not match a helper that holds a combination
                            // including it.
                            if (((pSinkHelper.m_layoutPropertyChangeDelegate != null) 
                                        && pSinkHelper.m_layoutPropertyChangeDelegate.Equals(value))) {
                                this.m_aEventSinkHelpers.RemoveAt(index);
                                m_ConnectionPoint.Unadvise(pSinkHelper.m_dwCookie);
                                if ((nCount <= 1)) {
                                    System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
                                    this.m_ConnectionPoint = null;
                                    this.m_aEventSinkHelpers = null;
                                }
                                // Only one helper is removed per call, even when the same handler
                                // was added several times.
                                break;
                            }
                        }
                    }
                }
                finally {
                    if (lockTaken) {
                        System.Threading.Monitor.Exit(this);
                    }
                }
            }
        }
        
        public event SoldeTro._DTSGraphEditorEvents_preLayoutEventHandler preLayout {
            add {
                _DTSGraphEditorEvents_SinkHelper pSinkHelper;
                int dwCookie;
                // Lock the current object
                bool lockTaken = false;
                try {
                    System.Threading.Monitor.Enter(this, ref lockTaken);
                    // If the connection point is not created, do that here.
                    if ((m_ConnectionPoint == null)) {
                        // A null connection point here means no handler of any event is currently
                        // tracked.
                        Init();
                    }
                    // Create an event sink for the incoming call.
                    pSinkHelper = new _DTSGraphEditorEvents_SinkHelper();
                    dwCookie = 0;
                    // Advise the connection point to call our event sink.
                    m_ConnectionPoint.Advise(pSinkHelper, out dwCookie);
                    pSinkHelper.m_dwCookie = dwCookie;
                    // One helper per preLayout handler, so two adds of the same delegate give two
                    // helpers and two cookies.
                    pSinkHelper.m_preLayoutDelegate = value;
                    // Store the sink helper to the array list of helper objects as well as the delegate object.
                    this.m_aEventSinkHelpers.Add(pSinkHelper);
                }
                finally {
                    if (lockTaken) {
                        System.Threading.Monitor.Exit(this);
                    }
                }
            }
            remove {
                int index;
                int nCount;
                _DTSGraphEditorEvents_SinkHelper pSinkHelper;
                // Lock the current object
                bool lockTaken = false;
                try {
                    System.Threading.Monitor.Enter(this, ref lockTaken);
                    if ((this.m_aEventSinkHelpers != null)) {
                        nCount = this.m_aEventSinkHelpers.Count;
                        // Search the list of event helpers for the one that is handling the event that is being unadvised and remove from tracking list.
                        for (index = 0; index < nCount; index = (index + 1)) {
                            pSinkHelper = ((_DTSGraphEditorEvents_SinkHelper)(this.m_aEventSinkHelpers[index]));
                            if (((pSinkHelper.m_preLayoutDelegate != null) 
                                        && pSinkHelper.m_preLayoutDelegate.Equals(value))) {
                                this.m_aEventSinkHelpers.RemoveAt(index);
                                m_ConnectionPoint.Unadvise(pSinkHelper.m_dwCookie);
                                // nCount counts helpers of all events, not only preLayout ones.
                                // The last preLayout handler therefore leaves the connection point
                                // in place while others remain.
                                if ((nCount <= 1)) {
                                    System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
                                    this.m_ConnectionPoint = null;
                                    this.m_aEventSinkHelpers = null;
                                }
                                break;
                            }
                        }
                    }
                }
                finally {
                    if (lockTaken) {
                        System.Threading.Monitor.Exit(this);
                    }
                }
            }
        }
        
        /// <summary>
        /// postLayout handlers are added and removed one registration at a time, each with its own
        /// cookie.
        /// </summary>
        public event SoldeTro._DTSGraphEditorEvents_postLayoutEventHandler postLayout {
            add {
                _DTSGraphEditorEvents_SinkHelper pSinkHelper;
                int dwCookie;
                // Lock the current object
                bool lockTaken = false;
                try {
                    System.Threading.Monitor.Enter(this, ref lockTaken);
                    // If the connection point is not created, do that here.
                    if ((m_ConnectionPoint == null)) {
                        Init();
                    }
                    // Create an event sink for the incoming call.
                    pSinkHelper = new _DTSGraphEditorEvents_SinkHelper();
                    dwCookie = 0;
                    // Advise the connection point to call our event sink.
                    m_ConnectionPoint.Advise(pSinkHelper, out dwCookie);
                    // Unadvise in the remove accessor needs exactly this value to end the
                    // registration.
                    pSinkHelper.m_dwCookie = dwCookie;
                    pSinkHelper.m_postLayoutDelegate = value;
                    // Store the sink helper to the array list of helper objects as well as the delegate object.
                    this.m_aEventSinkHelpers.Add(pSinkHelper);
                }
                finally {
                    if (lockTaken) {
                        System.Threading.Monitor.Exit(this);
                    }
                }
            }
            remove {
                int index;
                int nCount;
                _DTSGraphEditorEvents_SinkHelper pSinkHelper;
                // Lock the current object
                bool lockTaken = false;
                try {
                    System.Threading.Monitor.Enter(this, ref lockTaken);
                    if ((this.m_aEventSinkHelpers != null)) {
                        nCount = this.m_aEventSinkHelpers.Count;
                        // Search the list of event helpers for the one that is handling the event that is being unadvised and remove from tracking list.
                        for (index = 0; index < nCount; index = (index + 1)) {
                            // The cast holds because every list entry was added as a sink helper
                            // by an add accessor.
                            pSinkHelper = ((_DTSGraphEditorEvents_SinkHelper)(this.m_aEventSinkHelpers[index]));
                            if (((pSinkHelper.m_postLayoutDelegate != null) 
                                        && pSinkHelper.m_postLayoutDelegate.Equals(value))) {
                                this.m_aEventSinkHelpers.RemoveAt(index);
                                m_ConnectionPoint.Unadvise(pSinkHelper.m_dwCookie);
                                if ((nCount <= 1)) {
                                    System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
                                    this.m_ConnectionPoint = null;
                                    this.m_aEventSinkHelpers = null;
                                }
                                // The loop ends after the first equal handler, so a duplicate
                                // added earlier still needs its own remove.
                                break;
                            }
                        }
                    }
                }
                finally {
                    if (lockTaken) {
                        System.Threading.Monitor.Exit(this);
                    }
                }
            }
        }
        
        /// <summary>
        /// preSelect follows the shared pattern: lazy connection, one sink per handler, release
        /// after the last removal of any event.
        /// </summary>
        public event SoldeTro._DTSGraphEditorEvents_preSelectEventHandler preSelect {
            add {
                _DTSGraphEditorEvents_SinkHelper pSinkHelper;
                int dwCookie;
                // Lock the current object
                bool lockTaken = false;
                try {
                    System.Threading.Monitor.Enter(this, ref lockTaken);
                    // If the connection point is not created, do that here.
                    if ((m_ConnectionPoint == null)) {
                        // The same Init serves every event, because all of them are delivered
                        // through one connection point.
                        Init();
                    }
                    // Create an event sink for the incoming call.
                    pSinkHelper = new _DTSGraphEditorEvents_SinkHelper();
                    dwCookie = 0;
                    // Advise the connection point to call our event sink.
                    m_ConnectionPoint.Advise(pSinkHelper, out dwCookie);
                    pSinkHelper.m_dwCookie = dwCookie;
                    pSinkHelper.m_preSelectDelegate = value;
                    // Store the sink helper to the array list of helper objects as well as the delegate object.
                    this.m_aEventSinkHelpers.Add(pSinkHelper);
                }
                finally {
                    if (lockTaken) {
                        System.Threading.Monitor.Exit(this);
                    }
                }
            }
            remove {
                int index;
                int nCount;
                _DTSGraphEditorEvents_SinkHelper pSinkHelper;
                // Lock the current object
                bool lockTaken = false;
                try {
                    System.Threading.Monitor.Enter(this, ref lockTaken);
                    if ((this.m_aEventSinkHelpers != null)) {
                        nCount = this.m_aEventSinkHelpers.Count;
                        // Search the list of event helpers for the one that is handling the event that is being unadvised and remove from tracking list.
                        for (index = 0; index < nCount; index = (index + 1)) {
                            pSinkHelper = ((_DTSGraphEditorEvents_SinkHelper)(this.m_aEventSinkHelpers[index]));
                            // A null preSelect field means the helper belongs to some other event,
                            // so it is skipped without calling Equals.
                            if (((pSinkHelper.m_preSelectDelegate != null) 
                                        && pSinkHelper.m_preSelectDelegate.Equals(value))) {
                                this.m_aEventSinkHelpers.RemoveAt(index);
                                m_ConnectionPoint.Unadvise(pSinkHelper.m_dwCookie);
                                // Example: with a preSelect and a postSelect handler tracked,
                                // removing preSelect sees nCount 2 and keeps the connection point.
                                if ((nCount <= 1)) {
                                    System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
                                    this.m_ConnectionPoint = null;
                                    this.m_aEventSinkHelpers = null;
                                }
                                break;
                            }
                        }
                    }
                }
                finally {
                    if (lockTaken) {
                        System.Threading.Monitor.Exit(this);
                    }
                }
            }
        }
        
        /// <summary>
        /// postSelect handlers share the connection point that preSelect and the other events use.
        /// </summary>
        public event SoldeTro._DTSGraphEditorEvents_postSelectEventHandler postSelect {
            add {
                _DTSGraphEditorEvents_SinkHelper pSinkHelper;
                int dwCookie;
                // Lock the current object
                bool lockTaken = false;
                try {
                    System.Threading.Monitor.Enter(this, ref lockTaken);
                    // If the connection point is not created, do that here.
                    if ((m_ConnectionPoint == null)) {
                        Init();
                    }
                    // Create an event sink for the incoming call.
                    pSinkHelper = new _DTSGraphEditorEvents_SinkHelper();
                    dwCookie = 0;
                    // Advise the connection point to call our event sink.
                    m_ConnectionPoint.Advise(pSinkHelper, out dwCookie);
                    pSinkHelper.m_dwCookie = dwCookie;
                    // Setting only this field keeps the helper tied to postSelect for the search
                    // in the remove accessor.
                    pSinkHelper.m_postSelectDelegate = value;
                    // Store the sink helper to the array list of helper objects as well as the delegate object.
                    this.m_aEventSinkHelpers.Add(pSinkHelper);
                }
                finally {
                    if (lockTaken) {
                        System.Threading.Monitor.Exit(this);
                    }
                }
            }
            remove {
                int index;
                int nCount;
                _DTSGraphEditorEvents_SinkHelper pSinkHelper;
                // Lock the current object
                bool lockTaken = false;
                try {
                    System.Threading.Monitor.Enter(this, ref lockTaken);
                    if ((this.m_aEventSinkHelpers != null)) {
                        nCount = this.m_aEventSinkHelpers.Count;
                        // Search the list of event helpers for the one that is handling the event that is being unadvised and remove from tracking list.
                        for (index = 0; index < nCount; index = (index + 1)) {
                            pSinkHelper = ((_DTSGraphEditorEvents_SinkHelper)(this.m_aEventSinkHelpers[index]));
                            if (((pSinkHelper.m_postSelectDelegate != null) 
                                        && pSinkHelper.m_postSelectDelegate.Equals(value))) {
                                this.m_aEventSinkHelpers.RemoveAt(index);
                                m_ConnectionPoint.Unadvise(pSinkHelper.m_dwCookie);
                                // After this release, both fields are null until the next add of
                                // any event runs Init.
                                if ((nCount <= 1)) {
                                    System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
                                    this.m_ConnectionPoint = null;
                                    this.m_aEventSinkHelpers = null;
                                }
                                // Stopping here keeps index and nCount from going out of step
                                // after RemoveAt.
                                break;
                            }
                        }
                    }
                }
                finally {
                    if (lockTaken) {
                        System.Threading.Monitor.Exit(this);
                    }
                }
            }
        }
        
        /// <summary>
        /// preScrollZoom handlers are tracked in the shared list alongside those of every other
        /// event.
        /// </summary>
        public event SoldeTro._DTSGraphEditorEvents_preScrollZoomEventHandler preScrollZoom {
            add {
                _DTSGraphEditorEvents_SinkHelper pSinkHelper;
                int dwCookie;
                // Lock the current object
                bool lockTaken = false;
                try {
                    System.Threading.Monitor.Enter(this, ref lockTaken);
                    // If the connection point is not created, do that here.
                    if ((m_ConnectionPoint == null)) {
                        Init();
                    }
                    // Create an event sink for the incoming call.
                    pSinkHelper = new _DTSGraphEditorEvents_SinkHelper();
                    dwCookie = 0;
                    // Advise the connection point to call our event sink.
                    m_ConnectionPoint.Advise(pSinkHelper, out dwCookie);
                    // The cookie is stored before the helper enters the list, so every listed
                    // helper can be unadvised.
                    pSinkHelper.m_dwCookie = dwCookie;
                    pSinkHelper.m_preScrollZoomDelegate = value;
                    // Store the sink helper to the array list of helper objects as well as the delegate object.
                    this.m_aEventSinkHelpers.Add(pSinkHelper);
                }
                finally {
                    if (lockTaken) {
                        System.Threading.Monitor.Exit(this);
                    }
                }
            }
            remove {
                int index;
                int nCount;
                _DTSGraphEditorEvents_SinkHelper pSinkHelper;
                // Lock the current object
                bool lockTaken = false;
                try {
                    System.Threading.Monitor.Enter(this, ref lockTaken);
                    // Without this test, a remove after the final release would dereference the
                    // null list.
                    if ((this.m_aEventSinkHelpers != null)) {
                        nCount = this.m_aEventSinkHelpers.Count;
                        // Search the list of event helpers for the one that is handling the event that is being unadvised and remove from tracking list.
                        for (index = 0; index < nCount; index = (index + 1)) {
                            pSinkHelper = ((_DTSGraphEditorEvents_SinkHelper)(this.m_aEventSinkHelpers[index]));
                            if (((pSinkHelper.m_preScrollZoomDelegate != null) 
                                        && pSinkHelper.m_preScrollZoomDelegate.Equals(value))) {
                                this.m_aEventSinkHelpers.RemoveAt(index);
                                m_ConnectionPoint.Unadvise(pSinkHelper.m_dwCookie);
                                // Only the removal that empties the list releases the connection
                                // point; earlier ones leave it in use.
                                if ((nCount <= 1)) {
                                    System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
                                    this.m_ConnectionPoint = null;
                                    this.m_aEventSinkHelpers = null;
                                }
                                break;
                            }
                        }
                    }
                }
                finally {
                    if (lockTaken) {
                        System.Threading.Monitor.Exit(this);
                    }
                }
            }
        }
        
        /// <summary>
        /// postScrollZoom handlers obey the same one-sink-per-handler rule as the other events.
        /// </summary>
        public event SoldeTro._DTSGraphEditorEvents_postScrollZoomEventHandler postScrollZoom {
            add {
                _DTSGraphEditorEvents_SinkHelper pSinkHelper;
                int dwCookie;
                // Lock the current object
                bool lockTaken = false;
                try {
                    System.Threading.Monitor.Enter(this, ref lockTaken);
                    // If the connection point is not created, do that here.
                    if ((m_ConnectionPoint == null)) {
                        // Re-entering Init after a release gives a new list, so no helper from
                        // before the release is carried over.
                        Init();
                    }
                    // Create an event sink for the incoming call.
                    pSinkHelper = new _DTSGraphEditorEvents_SinkHelper();
                    dwCookie = 0;
                    // Advise the connection point to call our event sink.
                    m_ConnectionPoint.Advise(pSinkHelper, out dwCookie);
                    pSinkHelper.m_dwCookie = dwCookie;
                    pSinkHelper.m_postScrollZoomDelegate = value;
                    // Store the sink helper to the array list of helper objects as well as the delegate object.
                    this.m_aEventSinkHelpers.Add(pSinkHelper);
                }
                finally {
                    if (lockTaken) {
                        System.Threading.Monitor.Exit(this);
                    }
                }
            }
            remove {
                int index;
                int nCount;
                _DTSGraphEditorEvents_SinkHelper pSinkHelper;
                // Lock the current object
                bool lockTaken = false;
                try {
                    System.Threading.Monitor.Enter(this, ref lockTaken);
                    if ((this.m_aEventSinkHelpers != null)) {
                        nCount = this.m_aEventSinkHelpers.Count;
                        // Search the list of event helpers for the one that is handling the event that is being unadvised and remove from tracking list.
                        for (index = 0; index < nCount; index = (index + 1)) {
                            pSinkHelper = ((_DTSGraphEditorEvents_SinkHelper)(this.m_aEventSinkHelpers[index]));
                            // A handler that was never added, or is already removed, is not found,
                            // and nothing changes.
                            if (((pSinkHelper.m_postScrollZoomDelegate != null) 
                                        && pSinkHelper.m_postScrollZoomDelegate.Equals(value))) {
                                this.m_aEventSinkHelpers.RemoveAt(index);
                                m_ConnectionPoint.Unadvise(pSinkHelper.m_dwCookie);
                                if ((nCount <= 1)) {
                                    System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
                                    this.m_ConnectionPoint = null;
                                    this.m_aEventSinkHelpers = null;
                                }
                                // The break also means a second, equal handler needs a second
                                // remove.
                                break;
                            }
                        }
                    }
                }
                finally {
                    if (lockTaken) {
                        System.Threading.Monitor.Exit(this);
                    }
                }
            }
        }
        
        /// <summary>
        /// postDrawMarquee uses the same lock as all other accessors, so its add cannot interleave
        /// with another event's remove.
        /// </summary>
        public event SoldeTro._DTSGraphEditorEvents_postDrawMarqueeEventHandler postDrawMarquee {
            add {
                _DTSGraphEditorEvents_SinkHelper pSinkHelper;
                int dwCookie;
                // Lock the current object
                bool lockTaken = false;
                try {
                    System.Threading.Monitor.Enter(this, ref lockTaken);
                    // If the connection point is not created, do that here.
                    if ((m_ConnectionPoint == null)) {
                        Init();
                    }
                    // Create an event sink for the incoming call.
                    pSinkHelper = new _DTSGraphEditorEvents_SinkHelper();
                    dwCookie = 0;
                    // Advise the connection point to call our event sink.
                    m_ConnectionPoint.Advise(pSinkHelper, out dwCookie);
                    pSinkHelper.m_dwCookie = dwCookie;
                    // Each add makes a new helper even for a delegate already present; duplicates
                    // are not merged.
                    pSinkHelper.m_postDrawMarqueeDelegate = value;
                    // Store the sink helper to the array list of helper objects as well as the delegate object.
                    this.m_aEventSinkHelpers.Add(pSinkHelper);
                }
                finally {
                    if (lockTaken) {
                        System.Threading.Monitor.Exit(this);
                    }
                }
            }
            remove {
                int index;
                int nCount;
                _DTSGraphEditorEvents_SinkHelper pSinkHelper;
                // Lock the current object
                bool lockTaken = false;
                try {
                    System.Threading.Monitor.Enter(this, ref lockTaken);
                    if ((this.m_aEventSinkHelpers != null)) {
                        nCount = this.m_aEventSinkHelpers.Count;
                        // Search the list of event helpers for the one that is handling the event that is being unadvised and remove from tracking list.
                        for (index = 0; index < nCount; index = (index + 1)) {
                            pSinkHelper = ((_DTSGraphEditorEvents_SinkHelper)(this.m_aEventSinkHelpers[index]));
                            // Both the null test and Equals must pass; helpers of other events
                            // fail the first.
                            if (((pSinkHelper.m_postDrawMarqueeDelegate != null) 
                                        && pSinkHelper.m_postDrawMarqueeDelegate.Equals(value))) {
                                this.m_aEventSinkHelpers.RemoveAt(index);
                                m_ConnectionPoint.Unadvise(pSinkHelper.m_dwCookie);
                                // nCount is the size before RemoveAt, so 1 here means the list is
                                // now empty.
                                if ((nCount <= 1)) {
                                    System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
                                    this.m_ConnectionPoint = null;
                                    this.m_aEventSinkHelpers = null;
                                }
                                break;
                            }
                        }
                    }
                }
                finally {
                    if (lockTaken) {
                        System.Threading.Monitor.Exit(this);
                    }
                }
            }
        }
        
        /// <summary>
        /// switchToStandardTool handlers follow the same registration and release rules.
        /// </summary>
        public event SoldeTro._DTSGraphEditorEvents_switchToStandardToolEventHandler switchToStandardTool {
            add {
                _DTSGraphEditorEvents_SinkHelper pSinkHelper;
                int dwCookie;
                // Lock the current object
                bool lockTaken = false;
                try {
                    System.Threading.Monitor.Enter(this, ref lockTaken);
                    // If the connection point is not created, do that here.
                    if ((m_ConnectionPoint == null)) {
                        // Init is not run again while any helper is tracked, since the connection
                        // point stays set until the list empties.
                        Init();
                    }
                    // Create an event sink for the incoming call.
                    pSinkHelper = new _DTSGraphEditorEvents_SinkHelper();
                    dwCookie = 0;
                    // Advise the connection point to call our event sink.
                    m_ConnectionPoint.Advise(pSinkHelper, out dwCookie);
                    pSinkHelper.m_dwCookie = dwCookie;
                    pSinkHelper.m_switchToStandardToolDelegate = value;
                    // Store the sink helper to the array list of helper objects as well as the delegate object.
                    this.m_aEventSinkHelpers.Add(pSinkHelper);
                }
                finally {
                    if (lockTaken) {
                        System.Threading.Monitor.Exit(this);
                    }
                }
            }
            remove {
                int index;
                int nCount;
                _DTSGraphEditorEvents_SinkHelper pSinkHelper;
                // Lock the current object
                bool lockTaken = false;
                try {
                    System.Threading.Monitor.Enter(this, ref lockTaken);
                    if ((this.m_aEventSinkHelpers != null)) {
                        nCount = this.m_aEventSinkHelpers.Count;
                        // Search the list of event helpers for the one that is handling the event that is being unadvised and remove from tracking list.
                        for (index = 0; index < nCount; index = (index + 1)) {
                            pSinkHelper = ((_DTSGraphEditorEvents_SinkHelper)(this.m_aEventSinkHelpers[index]));
                            // Equals on delegates compares content, so the instance passed to
                            // remove need not be the one passed to add.
                            if (((pSinkHelper.m_switchToStandardToolDelegate != null) 
                                        && pSinkHelper.m_switchToStandardToolDelegate.Equals(value))) {
                                this.m_aEventSinkHelpers.RemoveAt(index);
                                m_ConnectionPoint.Unadvise(pSinkHelper.m_dwCookie);
                                if ((nCount <= 1)) {
                                    System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
                                    this.m_ConnectionPoint = null;
                                    this.m_aEventSinkHelpers = null;
                                }
                                // After the first match the search ends, leaving later entries
                                // untouched.
                                break;
                            }
                        }
                    }
                }
                finally {
                    if (lockTaken) {
                        System.Threading.Monitor.Exit(this);
                    }
                }
            }
        }
        
        /// <summary>
        /// dialogClose handlers are advised and unadvised one by one, each with the cookie from its
        /// own Advise.
        /// </summary>
        public event SoldeTro._DTSGraphEditorEvents_dialogCloseEventHandler dialogClose {
            add {
                _DTSGraphEditorEvents_SinkHelper pSinkHelper;
                int dwCookie;
                // Lock the current object
                bool lockTaken = false;
                try {
                    System.Threading.Monitor.Enter(this, ref lockTaken);
                    // If the connection point is not created, do that here.
                    if ((m_ConnectionPoint == null)) {
                        Init();
                    }
                    // Create an event sink for the incoming call.
                    pSinkHelper = new _DTSGraphEditorEvents_SinkHelper();
                    dwCookie = 0;
                    // Advise the connection point to call our event sink.
                    m_ConnectionPoint.Advise(pSinkHelper, out dwCookie);
                    pSinkHelper.m_dwCookie = dwCookie;
                    // The delegate goes into the helper before it is stored, so no listed helper
                    // lacks its delegate.
                    pSinkHelper.m_dialogCloseDelegate = value;
                    // Store the sink helper to the array list of helper objects as well as the delegate object.
                    this.m_aEventSinkHelpers.Add(pSinkHelper);
                }
                finally {
                    if (lockTaken) {
                        System.Threading.Monitor.Exit(this);
                    }
                }
            }
            remove {
                int index;
                int nCount;
                _DTSGraphEditorEvents_SinkHelper pSinkHelper;
                // Lock the current object
                bool lockTaken = false;
                try {
                    System.Threading.Monitor.Enter(this, ref lockTaken);
                    if ((this.m_aEventSinkHelpers != null)) {
                        nCount = this.m_aEventSinkHelpers.Count;
                        // Search the list of event helpers for the one that is handling the event that is being unadvised and remove from tracking list.
                        for (index = 0; index < nCount; index = (index + 1)) {
                            pSinkHelper = ((_DTSGraphEditorEvents_SinkHelper)(this.m_aEventSinkHelpers[index]));
                            // Helpers with no dialogClose delegate belong to other events and are
                            // passed over.
                            if (((pSinkHelper.m_dialogCloseDelegate != null) 
                                        && pSinkHelper.m_dialogCloseDelegate.Equals(value))) {
                                this.m_aEventSinkHelpers.RemoveAt(index);
                                m_ConnectionPoint.Unadvise(pSinkHelper.m_dwCookie);
                                // Reaching 1 here means no handler of any event remains once this
                                // one is gone.
                                if ((nCount <= 1)) {
                                    System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
                                    this.m_ConnectionPoint = null;
                                    this.m_aEventSinkHelpers = null;
                                }
                                break;
                            }
                        }
                    }
                }
                finally {
                    if (lockTaken) {
                        System.Threading.Monitor.Exit(this);
                    }
                }
            }
        }
        
        /// <summary>
        /// postAddObject handlers share the one connection point with every other event.
        /// </summary>
        public event SoldeTro._DTSGraphEditorEvents_postAddObjectEventHandler postAddObject {
            add {
                _DTSGraphEditorEvents_SinkHelper pSinkHelper;
                int dwCookie;
                // Lock the current object
                bool lockTaken = false;
                try {
                    System.Threading.Monitor.Enter(this, ref lockTaken);
                    // If the connection point is not created, do that here.
                    if ((m_ConnectionPoint == null)) {
                        // Runs only when nothing is tracked, either on first use or after the last
                        // removal released the connection point.
                        Init();
                    }
                    // Create an event sink for the incoming call.
                    pSinkHelper = new _DTSGraphEditorEvents_SinkHelper();
                    dwCookie = 0;
                    // Advise the connection point to call our event sink.
                    m_ConnectionPoint.Advise(pSinkHelper, out dwCookie);
                    pSinkHelper.m_dwCookie = dwCookie;
                    pSinkHelper.m_postAddObjectDelegate = value;
                    // Store the sink helper to the array list of helper objects as well as the delegate object.
                    this.m_aEventSinkHelpers.Add(pSinkHelper);
                }
                finally {
                    if (lockTaken) {
                        System.Threading.Monitor.Exit(this);
                    }
                }
            }
            remove {
                int index;
                int nCount;
                _DTSGraphEditorEvents_SinkHelper pSinkHelper;
                // Lock the current object
                bool lockTaken = false;
                try {
                    System.Threading.Monitor.Enter(this, ref lockTaken);
                    if ((this.m_aEventSinkHelpers != null)) {
                        nCount = this.m_aEventSinkHelpers.Count;
                        // Search the list of event helpers for the one that is handling the event that is being unadvised and remove from tracking list.
                        for (index = 0; index < nCount; index = (index + 1)) {
                            pSinkHelper = ((_DTSGraphEditorEvents_SinkHelper)(this.m_aEventSinkHelpers[index]));
                            // An equal postAddObject delegate is required; a handler registered
                            // for another event with the same method is not matched.
                            if (((pSinkHelper.m_postAddObjectDelegate != null) 
                                        && pSinkHelper.m_postAddObjectDelegate.Equals(value))) {
                                this.m_aEventSinkHelpers.RemoveAt(index);
                                m_ConnectionPoint.Unadvise(pSinkHelper.m_dwCookie);
                                if ((nCount <= 1)) {
                                    System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
                                    this.m_ConnectionPoint = null;
                                    this.m_aEventSinkHelpers = null;
                                }
                                // Continuing past this point would read beyond the shortened list.
                                break;
                            }
                        }
                    }
                }
                finally {
                    if (lockTaken) {
                        System.Threading.Monitor.Exit(this);
                    }
                }
            }
        }
        
        /// <summary>
        /// preAddEdge handlers are added and removed under the same lock as every other accessor.
        /// </summary>
        public event SoldeTro._DTSGraphEditorEvents_preAddEdgeEventHandler preAddEdge {
            add {
                _DTSGraphEditorEvents_SinkHelper pSinkHelper;
                int dwCookie;
                // Lock the current object
                bool lockTaken = false;
                try {
                    System.Threading.Monitor.Enter(this, ref lockTaken);
                    // If the connection point is not created, do that here.
                    if ((m_ConnectionPoint == null)) {
                        Init();
                    }
                    // Create an event sink for the incoming call.
                    pSinkHelper = new _DTSGraphEditorEvents_SinkHelper();
                    dwCookie = 0;
                    // Advise the connection point to call our event sink.
                    m_ConnectionPoint.Advise(pSinkHelper, out dwCookie);
                    pSinkHelper.m_dwCookie = dwCookie;
                    // Only this field is set, so the helper is found again only through
                    // preAddEdge's remove accessor.
                    pSinkHelper.m_preAddEdgeDelegate = value;
                    // Store the sink helper to the array list of helper objects as well as the delegate object.
                    this.m_aEventSinkHelpers.Add(pSinkHelper);
                }
                finally {
                    if (lockTaken) {
                        System.Threading.Monitor.Exit(this);
                    }
                }
            }
            remove {
                int index;
                int nCount;
                _DTSGraphEditorEvents_SinkHelper pSinkHelper;
                // Lock the current object
                bool lockTaken = false;
                try {
                    System.Threading.Monitor.Enter(this, ref lockTaken);
                    if ((this.m_aEventSinkHelpers != null)) {
                        nCount = this.m_aEventSinkHelpers.Count;
                        // Search the list of event helpers for the one that is handling the event that is being unadvised and remove from tracking list.
                        for (index = 0; index < nCount; index = (index + 1)) {
                            pSinkHelper = ((_DTSGraphEditorEvents_SinkHelper)(this.m_aEventSinkHelpers[index]));
                            if (((pSinkHelper.m_preAddEdgeDelegate != null) 
                                        && pSinkHelper.m_preAddEdgeDelegate.Equals(value))) {
                                this.m_aEventSinkHelpers.RemoveAt(index);
                                m_ConnectionPoint.Unadvise(pSinkHelper.m_dwCookie);
                                // Removing a preAddEdge handler releases the connection point only
                                // if no other handler of any kind is left.
                                if ((nCount <= 1)) {
                                    System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
                                    this.m_ConnectionPoint = null;
                                    this.m_aEventSinkHelpers = null;
                                }
                                // One helper per call; repeated adds need repeated removes.
                                break;
                            }
                        }
                    }
                }
                finally {
                    if (lockTaken) {
                        System.Threading.Monitor.Exit(this);
                    }
                }
            }
        }
        
        /// <summary>
        /// preDeleteObject handlers each own one advised sink, tracked in the shared list.
        /// </summary>
        public event SoldeTro._DTSGraphEditorEvents_preDeleteObjectEventHandler preDeleteObject {
            add {
                _DTSGraphEditorEvents_SinkHelper pSinkHelper;
                int dwCookie;
                // Lock the current object
                bool lockTaken = false;
                try {
                    System.Threading.Monitor.Enter(this, ref lockTaken);
                    // If the connection point is not created, do that here.
                    if ((m_ConnectionPoint == null)) {
                        // A new connection point is fetched only when none is held, so existing
                        // registrations are never orphaned by a second Init.
                        Init();
                    }
                    // Create an event sink for the incoming call.
                    pSinkHelper = new _DTSGraphEditorEvents_SinkHelper();
                    dwCookie = 0;
                    // Advise the connection point to call our event sink.
                    m_ConnectionPoint.Advise(pSinkHelper, out dwCookie);
                    pSinkHelper.m_dwCookie = dwCookie;
                    pSinkHelper.m_preDeleteObjectDelegate = value;
                    // Store the sink helper to the array list of helper objects as well as the delegate object.
                    this.m_aEventSinkHelpers.Add(pSinkHelper);
                }
                finally {
                    if (lockTaken) {
                        System.Threading.Monitor.Exit(this);
                    }
                }
            }
            remove {
                int index;
                int nCount;
                _DTSGraphEditorEvents_SinkHelper pSinkHelper;
                // Lock the current object
                bool lockTaken = false;
                try {
                    System.Threading.Monitor.Enter(this, ref lockTaken);
                    if ((this.m_aEventSinkHelpers != null)) {
                        nCount = this.m_aEventSinkHelpers.Count;
                        // Search the list of event helpers for the one that is handling the event that is being unadvised and remove from tracking list.
                        for (index = 0; index < nCount; index = (index + 1)) {
                            pSinkHelper = ((_DTSGraphEditorEvents_SinkHelper)(this.m_aEventSinkHelpers[index]));
                            // A missing or already removed handler matches nothing, and the
                            // component is not called.
                            if (((pSinkHelper.m_preDeleteObjectDelegate != null) 
                                        && pSinkHelper.m_preDeleteObjectDelegate.Equals(value))) {
                                this.m_aEventSinkHelpers.RemoveAt(index);
                                m_ConnectionPoint.Unadvise(pSinkHelper.m_dwCookie);
                                if ((nCount <= 1)) {
                                    // The field is cleared right after release so no later call
                                    // uses the released wrapper.
                                    System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
                                    this.m_ConnectionPoint = null;
                                    this.m_aEventSinkHelpers = null;
                                }
                                break;
                            }
                        }
                    }
                }
                finally {
                    if (lockTaken) {
                        System.Threading.Monitor.Exit(this);
                    }
                }
            }
        }
        
        /// <summary>
        /// postDeleteObjects handlers follow the same pattern as the other events.
        /// </summary>
        public event SoldeTro._DTSGraphEditorEvents_postDeleteObjectsEventHandler postDeleteObjects {
            add {
                _DTSGraphEditorEvents_SinkHelper pSinkHelper;
                int dwCookie;
                // Lock the current object
                bool lockTaken = false;
                try {
                    System.Threading.Monitor.Enter(this, ref lockTaken);
                    // If the connection point is not created, do that here.
                    if ((m_ConnectionPoint == null)) {
                        Init();
                    }
                    // Create an event sink for the incoming call.
                    pSinkHelper = new _DTSGraphEditorEvents_SinkHelper();
                    dwCookie = 0;
                    // Advise the connection point to call our event sink.
                    m_ConnectionPoint.Advise(pSinkHelper, out dwCookie);
                    // This cookie is the value later passed to Unadvise for this exact
                    // registration.
                    pSinkHelper.m_dwCookie = dwCookie;
                    pSinkHelper.m_postDeleteObjectsDelegate = value;
                    // Store the sink helper to the array list of helper objects as well as the delegate object.
                    this.m_aEventSinkHelpers.Add(pSinkHelper);
                }
                finally {
                    if (lockTaken) {
                        System.Threading.Monitor.Exit(this);
                    }
                }
            }
            remove {
                int index;
                int nCount;
                _DTSGraphEditorEvents_SinkHelper pSinkHelper;
                // Lock the current object
                bool lockTaken = false;
                try {
                    System.Threading.Monitor.Enter(this, ref lockTaken);
                    if ((this.m_aEventSinkHelpers != null)) {
                        nCount = this.m_aEventSinkHelpers.Count;
                        // Search the list of event helpers for the one that is handling the event that is being unadvised and remove from tracking list.
                        for (index = 0; index < nCount; index = (index + 1)) {
                            pSinkHelper = ((_DTSGraphEditorEvents_SinkHelper)(this.m_aEventSinkHelpers[index]));
                            // The field is read only on helpers from the shared list, so helpers
                            // of other events are filtered out here.
                            if (((pSinkHelper.m_postDeleteObjectsDelegate != null) 
                                        && pSinkHelper.m_postDeleteObjectsDelegate.Equals(value))) {
                                this.m_aEventSinkHelpers.RemoveAt(index);
                                m_ConnectionPoint.Unadvise(pSinkHelper.m_dwCookie);
                                if ((nCount <= 1)) {
                                    System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
                                    this.m_ConnectionPoint = null;
                                    this.m_aEventSinkHelpers = null;
                                }
                                // After RemoveAt the loop must stop, because nCount no longer
                                // matches the list.
                                break;
                            }
                        }
                    }
                }
                finally {
                    if (lockTaken) {
                        System.Threading.Monitor.Exit(this);
                    }
                }
            }
        }
        
        /// <summary>
        /// postPaste handlers are tracked with their cookies in the same list as every other event.
        /// </summary>
        public event SoldeTro._DTSGraphEditorEvents_postPasteEventHandler postPaste {
            add {
                _DTSGraphEditorEvents_SinkHelper pSinkHelper;
                int dwCookie;
                // Lock the current object
                bool lockTaken = false;
                try {
                    System.Threading.Monitor.Enter(this, ref lockTaken);
                    // If the connection point is not created, do that here.
                    if ((m_ConnectionPoint == null)) {
                        // The shared container is reused, since Init only reads
                        // m_ConnectionPointContainer and never clears it.
                        Init();
                    }
                    // Create an event sink for the incoming call.
                    pSinkHelper = new _DTSGraphEditorEvents_SinkHelper();
                    dwCookie = 0;
                    // Advise the connection point to call our event sink.
                    m_ConnectionPoint.Advise(pSinkHelper, out dwCookie);
                    pSinkHelper.m_dwCookie = dwCookie;
                    pSinkHelper.m_postPasteDelegate = value;
                    // Store the sink helper to the array list of helper objects as well as the delegate object.
                    this.m_aEventSinkHelpers.Add(pSinkHelper);
                }
                finally {
                    if (lockTaken) {
                        System.Threading.Monitor.Exit(this);
                    }
                }
            }
            remove {
                int index;
                int nCount;
                _DTSGraphEditorEvents_SinkHelper pSinkHelper;
                // Lock the current object
                bool lockTaken = false;
                try {
                    System.Threading.Monitor.Enter(this, ref lockTaken);
                    if ((this.m_aEventSinkHelpers != null)) {
                        nCount = this.m_aEventSinkHelpers.Count;
                        // Search the list of event helpers for the one that is handling the event that is being unadvised and remove from tracking list.
                        for (index = 0; index < nCount; index = (index + 1)) {
                            pSinkHelper = ((_DTSGraphEditorEvents_SinkHelper)(this.m_aEventSinkHelpers[index]));
                            // Removal needs a delegate equal to the added one; a different method
                            // on the same target does not match.
                            if (((pSinkHelper.m_postPasteDelegate != null) 
                                        && pSinkHelper.m_postPasteDelegate.Equals(value))) {
                                this.m_aEventSinkHelpers.RemoveAt(index);
                                m_ConnectionPoint.Unadvise(pSinkHelper.m_dwCookie);
                                // Example: three helpers tracked give nCount 3, so removing one
                                // postPaste handler keeps the connection point.
                                if ((nCount <= 1)) {
                                    System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
                                    this.m_ConnectionPoint = null;
                                    this.m_aEventSinkHelpers = null;
                                }
                                break;
                            }
                        }
                    }
                }
                finally {
                    if (lockTaken) {
                        System.Threading.Monitor.Exit(this);
                    }
                }
            }
        }
        
        /// <summary>
        /// preTransferObjects handlers use one advised sink each, like every other event here.
        /// </summary>
        public event SoldeTro._DTSGraphEditorEvents_preTransferObjectsEventHandler preTransferObjects {
            add {
                _DTSGraphEditorEvents_SinkHelper pSinkHelper;
                int dwCookie;
                // Lock the current object
                bool lockTaken = false;
                try {
                    System.Threading.Monitor.Enter(this, ref lockTaken);
                    // If the connection point is not created, do that here.
                    if ((m_ConnectionPoint == null)) {
                        Init();
                    }
                    // Create an event sink for the incoming call.
                    pSinkHelper = new _DTSGraphEditorEvents_SinkHelper();
                    dwCookie = 0;
                    // Advise the connection point to call our event sink.
                    m_ConnectionPoint.Advise(pSinkHelper, out dwCookie);
                    pSinkHelper.m_dwCookie = dwCookie;
                    // Duplicates are kept apart, each with its own helper and cookie.
                    pSinkHelper.m_preTransferObjectsDelegate = value;
                    // Store the sink helper to the array list of helper objects as well as the delegate object.
                    this.m_aEventSinkHelpers.Add(pSinkHelper);
                }
                finally {
                    if (lockTaken) {
                        System.Threading.Monitor.Exit(this);
                    }
                }
            }
            remove {
                int index;
                int nCount;
                _DTSGraphEditorEvents_SinkHelper pSinkHelper;
                // Lock the current object
                bool lockTaken = false;
                try {
                    System.Threading.Monitor.Enter(this, ref lockTaken);
                    if ((this.m_aEventSinkHelpers != null)) {
                        nCount = this.m_aEventSinkHelpers.Count;
                        // Search the list of event helpers for the one that is handling the event that is being unadvised and remove from tracking list.
                        for (index = 0; index < nCount; index = (index + 1)) {
                            pSinkHelper = ((_DTSGraphEditorEvents_SinkHelper)(this.m_aEventSinkHelpers[index]));
                            if (((pSinkHelper.m_preTransferObjectsDelegate != null) 
                                        && pSinkHelper.m_preTransferObjectsDelegate.Equals(value))) {
                                this.m_aEventSinkHelpers.RemoveAt(index);
                                // Unadvise uses the cookie stored at add time and ends only this
                                // helper's registration.
                                m_ConnectionPoint.Unadvise(pSinkHelper.m_dwCookie);
                                if ((nCount <= 1)) {
                                    System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
                                    this.m_ConnectionPoint = null;
                                    this.m_aEventSinkHelpers = null;
                                }
                                // Only the first equal helper is removed on each call.
                                break;
                            }
                        }
                    }
                }
                finally {
                    if (lockTaken) {
                        System.Threading.Monitor.Exit(this);
                    }
                }
            }
        }
        
        /// <summary>
        /// postTransferObjects handlers share the provider-wide lock, list and connection point.
        /// </summary>
        public event SoldeTro._DTSGraphEditorEvents_postTransferObjectsEventHandler postTransferObjects {
            add {
                _DTSGraphEditorEvents_SinkHelper pSinkHelper;
                int dwCookie;
                // Lock the current object
                bool lockTaken = false;
                try {
                    System.Threading.Monitor.Enter(this, ref lockTaken);
                    // If the connection point is not created, do that here.
                    if ((m_ConnectionPoint == null)) {
                        // The first add after a full release runs Init again and starts a new
                        // list.
                        Init();
                    }
                    // Create an event sink for the incoming call.
                    pSinkHelper = new _DTSGraphEditorEvents_SinkHelper();
                    dwCookie = 0;
                    // Advise the connection point to call our event sink.
                    m_ConnectionPoint.Advise(pSinkHelper, out dwCookie);
                    pSinkHelper.m_dwCookie = dwCookie;
                    pSinkHelper.m_postTransferObjectsDelegate = value;
                    // Store the sink helper to the array list of helper objects as well as the delegate object.
                    this.m_aEventSinkHelpers.Add(pSinkHelper);
                }
                finally {
                    if (lockTaken) {
                        System.Threading.Monitor.Exit(this);
                    }
                }
            }
            remove {
                int index;
                int nCount;
                _DTSGraphEditorEvents_SinkHelper pSinkHelper;
                // Lock the current object
                bool lockTaken = false;
                try {
                    System.Threading.Monitor.Enter(this, ref lockTaken);
                    if ((this.m_aEventSinkHelpers != null)) {
                        nCount = this.m_aEventSinkHelpers.Count;
                        // Search the list of event helpers for the one that is handling the event that is being unadvised and remove from tracking list.
                        for (index = 0; index < nCount; index = (index + 1)) {
                            pSinkHelper = ((_DTSGraphEditorEvents_SinkHelper)(this.m_aEventSinkHelpers[index]));
                            // Both the null test and Equals must hold; other events' helpers fail
                            // the null test.
                            if (((pSinkHelper.m_postTransferObjectsDelegate != null) 
                                        && pSinkHelper.m_postTransferObjectsDelegate.Equals(value))) {
                                this.m_aEventSinkHelpers.RemoveAt(index);
                                m_ConnectionPoint.Unadvise(pSinkHelper.m_dwCookie);
                                // Release happens only when the list held exactly this one helper
                                // before removal.
                                if ((nCount <= 1)) {
                                    System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
                                    this.m_ConnectionPoint = null;
                                    this.m_aEventSinkHelpers = null;
                                }
                                break;
                            }
                        }
                    }
                }
                finally {
                    if (lockTaken) {
                        System.Threading.Monitor.Exit(this);
                    }
                }
            }
        }
        
        /// <summary>
        /// preMoveObjects handlers are registered one sink per handler.
        /// </summary>
        public event SoldeTro._DTSGraphEditorEvents_preMoveObjectsEventHandler preMoveObjects {
            add {
                _DTSGraphEditorEvents_SinkHelper pSinkHelper;
                int dwCookie;
                // Lock the current object
                bool lockTaken = false;
                try {
                    System.Threading.Monitor.Enter(this, ref lockTaken);
                    // If the connection point is not created, do that here.
                    if ((m_ConnectionPoint == null)) {
                        Init();
                    }
                    // Create an event sink for the incoming call.
                    pSinkHelper = new _DTSGraphEditorEvents_SinkHelper();
                    dwCookie = 0;
                    // Advise the connection point to call our event sink.
                    m_ConnectionPoint.Advise(pSinkHelper, out dwCookie);
                    pSinkHelper.m_dwCookie = dwCookie;
                    // Setting only this field keeps the helper identifiable as belonging to
                    // preMoveObjects.
                    pSinkHelper.m_preMoveObjectsDelegate = value;
                    // Store the sink helper to the array list of helper objects as well as the delegate object.
                    this.m_aEventSinkHelpers.Add(pSinkHelper);
                }
                finally {
                    if (lockTaken) {
                        System.Threading.Monitor.Exit(this);
                    }
                }
            }
            remove {
                int index;
                int nCount;
                _DTSGraphEditorEvents_SinkHelper pSinkHelper;
                // Lock the current object
                bool lockTaken = false;
                try {
                    System.Threading.Monitor.Enter(this, ref lockTaken);
                    // With no tracked handlers the list is null and the remove does nothing.
                    if ((this.m_aEventSinkHelpers != null)) {
                        nCount = this.m_aEventSinkHelpers.Count;
                        // Search the list of event helpers for the one that is handling the event that is being unadvised and remove from tracking list.
                        for (index = 0; index < nCount; index = (index + 1)) {
                            pSinkHelper = ((_DTSGraphEditorEvents_SinkHelper)(this.m_aEventSinkHelpers[index]));
                            if (((pSinkHelper.m_preMoveObjectsDelegate != null) 
                                        && pSinkHelper.m_preMoveObjectsDelegate.Equals(value))) {
                                this.m_aEventSinkHelpers.RemoveAt(index);
                                m_ConnectionPoint.Unadvise(pSinkHelper.m_dwCookie);
                                if ((nCount <= 1)) {
                                    System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
                                    this.m_ConnectionPoint = null;
                                    this.m_aEventSinkHelpers = null;
                                }
                                // Stopping here avoids reading past the end of the list that
                                // RemoveAt shortened.
                                break;
                            }
                        }
                    }
                }
                finally {
                    if (lockTaken) {
                        System.Threading.Monitor.Exit(this);
                    }
                }
            }
        }
        
        /// <summary>
        /// postMoveObjects handlers follow the same rules as the other events.
        /// </summary>
        public event SoldeTro._DTSGraphEditorEvents_postMoveObjectsEventHandler postMoveObjects {
            add {
                _DTSGraphEditorEvents_SinkHelper pSinkHelper;
                int dwCookie;
                // Lock the current object
                bool lockTaken = false;
                try {
                    System.Threading.Monitor.Enter(this, ref lockTaken);
                    // If the connection point is not created, do that here.
                    if ((m_ConnectionPoint == null)) {
                        // Init is reached under the lock, so the connection point and list are set
                        // together before any other accessor sees them.
                        Init();
                    }
                    // Create an event sink for the incoming call.
                    pSinkHelper = new _DTSGraphEditorEvents_SinkHelper();
                    dwCookie = 0;
                    // Advise the connection point to call our event sink.
                    m_ConnectionPoint.Advise(pSinkHelper, out dwCookie);
                    pSinkHelper.m_dwCookie = dwCookie;
                    pSinkHelper.m_postMoveObjectsDelegate = value;
                    // Store the sink helper to the array list of helper objects as well as the delegate object.
                    this.m_aEventSinkHelpers.Add(pSinkHelper);
                }
                finally {
                    if (lockTaken) {
                        System.Threading.Monitor.Exit(this);
                    }
                }
            }
            remove {
                int index;
                int nCount;
                _DTSGraphEditorEvents_SinkHelper pSinkHelper;
                // Lock the current object
                bool lockTaken = false;
                try {
                    System.Threading.Monitor.Enter(this, ref lockTaken);
                    if ((this.m_aEventSinkHelpers != null)) {
                        nCount = this.m_aEventSinkHelpers.Count;
                        // Search the list of event helpers for the one that is handling the event that is being unadvised and remove from tracking list.
                        for (index = 0; index < nCount; index = (index + 1)) {
                            pSinkHelper = ((_DTSGraphEditorEvents_SinkHelper)(this.m_aEventSinkHelpers[index]));
                            // A delegate never added to postMoveObjects matches nothing here.
                            if (((pSinkHelper.m_postMoveObjectsDelegate != null) 
                                        && pSinkHelper.m_postMoveObjectsDelegate.Equals(value))) {
                                this.m_aEventSinkHelpers.RemoveAt(index);
                                m_ConnectionPoint.Unadvise(pSinkHelper.m_dwCookie);
                                if ((nCount <= 1)) {
                                    // This last-removal release drops the wrapper; a later add
                                    // fetches a new one.
                                    System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
                                    this.m_ConnectionPoint = null;
                                    this.m_aEventSinkHelpers = null;
                                }
                                break;
                            }
                        }
                    }
                }
                finally {
                    if (lockTaken) {
                        System.Threading.Monitor.Exit(this);
                    }
                }
            }
        }
        
        /// <summary>
        /// preResizeObject handlers each get their own helper and cookie.
        /// </summary>
        public event SoldeTro._DTSGraphEditorEvents_preResizeObjectEventHandler preResizeObject {
            add {
                _DTSGraphEditorEvents_SinkHelper pSinkHelper;
                int dwCookie;
                // Lock the current object
                bool lockTaken = false;
                try {
                    System.Threading.Monitor.Enter(this, ref lockTaken);
                    // If the connection point is not created, do that here.
                    if ((m_ConnectionPoint == null)) {
                        Init();
                    }
                    // Create an event sink for the incoming call.
                    pSinkHelper = new _DTSGraphEditorEvents_SinkHelper();
                    dwCookie = 0;
                    // Advise the connection point to call our event sink.
                    m_ConnectionPoint.Advise(pSinkHelper, out dwCookie);
                    pSinkHelper.m_dwCookie = dwCookie;
                    // The helper is tied to preResizeObject only by this field.
                    pSinkHelper.m_preResizeObjectDelegate = value;
                    // Store the sink helper to the array list of helper objects as well as the delegate object.
                    this.m_aEventSinkHelpers.Add(pSinkHelper);
                }
                finally {
                    if (lockTaken) {
                        System.Threading.Monitor.Exit(this);
                    }
                }
            }
            remove {
                int index;
                int nCount;
                _DTSGraphEditorEvents_SinkHelper pSinkHelper;
                // Lock the current object
                bool lockTaken = false;
                try {
                    System.Threading.Monitor.Enter(this, ref lockTaken);
                    if ((this.m_aEventSinkHelpers != null)) {
                        nCount = this.m_aEventSinkHelpers.Count;
                        // Search the list of event helpers for the one that is handling the event that is being unadvised and remove from tracking list.
                        for (index = 0; index < nCount; index = (index + 1)) {
                            pSinkHelper = ((_DTSGraphEditorEvents_SinkHelper)(this.m_aEventSinkHelpers[index]));
                            // Equal delegates match even when they are separate instances.
                            if (((pSinkHelper.m_preResizeObjectDelegate != null) 
                                        && pSinkHelper.m_preResizeObjectDelegate.Equals(value))) {
                                this.m_aEventSinkHelpers.RemoveAt(index);
                                m_ConnectionPoint.Unadvise(pSinkHelper.m_dwCookie);
                                // nCount counts every event's helpers, so this is true only when
                                // nothing else remains.
                                if ((nCount <= 1)) {
                                    System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
                                    this.m_ConnectionPoint = null;
                                    this.m_aEventSinkHelpers = null;
                                }
                                break;
                            }
                        }
                    }
                }
                finally {
                    if (lockTaken) {
                        System.Threading.Monitor.Exit(this);
                    }
                }
            }
        }
        
        /// <summary>
        /// postResizeObject handlers share the single connection point with all other events.
        /// </summary>
        public event SoldeTro._DTSGraphEditorEvents_postResizeObjectEventHandler postResizeObject {
            add {
                _DTSGraphEditorEvents_SinkHelper pSinkHelper;
                int dwCookie;
                // Lock the current object
                bool lockTaken = false;
                try {
                    System.Threading.Monitor.Enter(this, ref lockTaken);
                    // If the connection point is not created, do that here.
                    if ((m_ConnectionPoint == null)) {
                        Init();
                    }
                    // Create an event sink for the incoming call.
                    pSinkHelper = new _DTSGraphEditorEvents_SinkHelper();
                    dwCookie = 0;
                    // Advise the connection point to call our event sink.
                    m_ConnectionPoint.Advise(pSinkHelper, out dwCookie);
                    // The stored cookie is needed later to unadvise exactly this sink.
                    pSinkHelper.m_dwCookie = dwCookie;
                    pSinkHelper.m_postResizeObjectDelegate = value;
                    // Store the sink helper to the array list of helper objects as well as the delegate object.
                    this.m_aEventSinkHelpers.Add(pSinkHelper);
                }
                finally {
                    if (lockTaken) {
                        System.Threading.Monitor.Exit(this);
                    }
                }
            }
            remove {
                int index;
                int nCount;
                _DTSGraphEditorEvents_SinkHelper pSinkHelper;
                // Lock the current object
                bool lockTaken = false;
                try {
                    System.Threading.Monitor.Enter(this, ref lockTaken);
                    if ((this.m_aEventSinkHelpers != null)) {
                        nCount = this.m_aEventSinkHelpers.Count;
                        // Search the list of event helpers for the one that is handling the event that is being unadvised and remove from tracking list.
                        for (index = 0; index < nCount; index = (index + 1)) {
                            pSinkHelper = ((_DTSGraphEditorEvents_SinkHelper)(this.m_aEventSinkHelpers[index]));
                            // Helpers without a postResizeObject delegate are skipped by the null
                            // test.
                            if (((pSinkHelper.m_postResizeObjectDelegate != null) 
                                        && pSinkHelper.m_postResizeObjectDelegate.Equals(value))) {
                                this.m_aEventSinkHelpers.RemoveAt(index);
                                m_ConnectionPoint.Unadvise(pSinkHelper.m_dwCookie);
                                if ((nCount <= 1)) {
                                    System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
                                    this.m_ConnectionPoint = null;
                                    this.m_aEventSinkHelpers = null;
                                }
                                // A second equal handler needs its own remove, since the loop ends
                                // here.
                                break;
                            }
                        }
                    }
                }
                finally {
                    if (lockTaken) {
                        System.Threading.Monitor.Exit(this);
                    }
                }
            }
        }
        
        /// <summary>
        /// preReconnectEdge handlers are added and removed under the provider-wide lock.
        /// </summary>
        public event SoldeTro._DTSGraphEditorEvents_preReconnectEdgeEventHandler preReconnectEdge {
            add {
                _DTSGraphEditorEvents_SinkHelper pSinkHelper;
                int dwCookie;
                // Lock the current object
                bool lockTaken = false;
                try {
                    System.Threading.Monitor.Enter(this, ref lockTaken);
                    // If the connection point is not created, do that here.
                    if ((m_ConnectionPoint == null)) {
                        // Runs only while no connection point is held, that is, with no handler of
                        // any event tracked.
                        Init();
                    }
                    // Create an event sink for the incoming call.
                    pSinkHelper = new _DTSGraphEditorEvents_SinkHelper();
                    dwCookie = 0;
                    // Advise the connection point to call our event sink.
                    m_ConnectionPoint.Advise(pSinkHelper, out dwCookie);
                    pSinkHelper.m_dwCookie = dwCookie;
                    pSinkHelper.m_preReconnectEdgeDelegate = value;
                    // Store the sink helper to the array list of helper objects as well as the delegate object.
                    this.m_aEventSinkHelpers.Add(pSinkHelper);
                }
                finally {
                    if (lockTaken) {
                        System.Threading.Monitor.Exit(this);
                    }
                }
            }
            remove {
                int index;
                int nCount;
                _DTSGraphEditorEvents_SinkHelper pSinkHelper;
                // Lock the current object
                bool lockTaken = false;
                try {
                    System.Threading.Monitor.Enter(this, ref lockTaken);
                    if ((this.m_aEventSinkHelpers != null)) {
                        nCount = this.m_aEventSinkHelpers.Count;
                        // Search the list of event helpers for the one that is handling the event that is being unadvised and remove from tracking list.
                        for (index = 0; index < nCount; index = (index + 1)) {
                            pSinkHelper = ((_DTSGraphEditorEvents_SinkHelper)(this.m_aEventSinkHelpers[index]));
                            // Removing a combined delegate matches only a helper holding the same
                            // combination.
                            if (((pSinkHelper.m_preReconnectEdgeDelegate != null) 
                                        && pSinkHelper.m_preReconnectEdgeDelegate.Equals(value))) {
                                this.m_aEventSinkHelpers.RemoveAt(index);
                                m_ConnectionPoint.Unadvise(pSinkHelper.m_dwCookie);
                                // With other events' handlers still tracked, nCount exceeds 1 and
                                // nothing is released.
                                if ((nCount <= 1)) {
                                    System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
                                    this.m_ConnectionPoint = null;
                                    this.m_aEventSinkHelpers = null;
                                }
                                break;
                            }
                        }
                    }
                }
                finally {
                    if (lockTaken) {
                        System.Threading.Monitor.Exit(this);
                    }
                }
            }
        }
        
        /// <summary>
        /// postReconnectEdge handlers follow the shared one-sink-per-handler scheme.
        /// </summary>
        public event SoldeTro._DTSGraphEditorEvents_postReconnectEdgeEventHandler postReconnectEdge {
            add {
                _DTSGraphEditorEvents_SinkHelper pSinkHelper;
                int dwCookie;
                // Lock the current object
                bool lockTaken = false;
                try {
                    System.Threading.Monitor.Enter(this, ref lockTaken);
                    // If the connection point is not created, do that here.
                    if ((m_ConnectionPoint == null)) {
                        Init();
                    }
                    // Create an event sink for the incoming call.
                    pSinkHelper = new _DTSGraphEditorEvents_SinkHelper();
                    dwCookie = 0;
                    // Advise the connection point to call our event sink.
                    m_ConnectionPoint.Advise(pSinkHelper, out dwCookie);
                    pSinkHelper.m_dwCookie = dwCookie;
                    // Only this event's field is set, which keeps the remove search unambiguous.
                    pSinkHelper.m_postReconnectEdgeDelegate = value;
                    // Store the sink helper to the array list of helper objects as well as the delegate object.
                    this.m_aEventSinkHelpers.Add(pSinkHelper);
                }
                finally {
                    if (lockTaken) {
                        System.Threading.Monitor.Exit(this);
                    }
                }
            }
            remove {
                int index;
                int nCount;
                _DTSGraphEditorEvents_SinkHelper pSinkHelper;
                // Lock the current object
                bool lockTaken = false;
                try {
                    System.Threading.Monitor.Enter(this, ref lockTaken);
                    // Nothing is tracked when the list is null, so the accessor returns without
                    // COM calls.
                    if ((this.m_aEventSinkHelpers != null)) {
                        nCount = this.m_aEventSinkHelpers.Count;
                        // Search the list of event helpers for the one that is handling the event that is being unadvised and remove from tracking list.
                        for (index = 0; index < nCount; index = (index + 1)) {
                            pSinkHelper = ((_DTSGraphEditorEvents_SinkHelper)(this.m_aEventSinkHelpers[index]));
                            if (((pSinkHelper.m_postReconnectEdgeDelegate != null) 
                                        && pSinkHelper.m_postReconnectEdgeDelegate.Equals(value))) {
                                this.m_aEventSinkHelpers.RemoveAt(index);
                                m_ConnectionPoint.Unadvise(pSinkHelper.m_dwCookie);
                                if ((nCount <= 1)) {
                                    System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
                                    this.m_ConnectionPoint = null;
                                    this.m_aEventSinkHelpers = null;
                                }
                                // The break keeps the loop from running on with stale index
                                // bounds.
                                break;
                            }
                        }
                    }
                }
                finally {
                    if (lockTaken) {
                        System.Threading.Monitor.Exit(this);
                    }
                }
            }
        }
        
        /// <summary>
        /// postDropObjects handlers use the same connection point as every other event.
        /// </summary>
        public event SoldeTro._DTSGraphEditorEvents_postDropObjectsEventHandler postDropObjects {
            add {
                _DTSGraphEditorEvents_SinkHelper pSinkHelper;
                int dwCookie;
                // Lock the current object
                bool lockTaken = false;
                try {
                    System.Threading.Monitor.Enter(this, ref lockTaken);
                    // If the connection point is not created, do that here.
                    if ((m_ConnectionPoint == null)) {
                        Init();
                    }
                    // Create an event sink for the incoming call.
                    pSinkHelper = new _DTSGraphEditorEvents_SinkHelper();
                    dwCookie = 0;
                    // Advise the connection point to call our event sink.
                    m_ConnectionPoint.Advise(pSinkHelper, out dwCookie);
                    // This cookie is kept for the matching Unadvise in the remove accessor.
                    pSinkHelper.m_dwCookie = dwCookie;
                    pSinkHelper.m_postDropObjectsDelegate = value;
                    // Store the sink helper to the array list of helper objects as well as the delegate object.
                    this.m_aEventSinkHelpers.Add(pSinkHelper);
                }
                finally {
                    if (lockTaken) {
                        System.Threading.Monitor.Exit(this);
                    }
                }
            }
            remove {
                int index;
                int nCount;
                _DTSGraphEditorEvents_SinkHelper pSinkHelper;
                // Lock the current object
                bool lockTaken = false;
                try {
                    System.Threading.Monitor.Enter(this, ref lockTaken);
                    if ((this.m_aEventSinkHelpers != null)) {
                        nCount = this.m_aEventSinkHelpers.Count;
                        // Search the list of event helpers for the one that is handling the event that is being unadvised and remove from tracking list.
                        for (index = 0; index < nCount; index = (index + 1)) {
                            pSinkHelper = ((_DTSGraphEditorEvents_SinkHelper)(this.m_aEventSinkHelpers[index]));
                            // A handler added to another event with the same delegate is not
                            // matched here, because only this field is checked.
                            if (((pSinkHelper.m_postDropObjectsDelegate != null) 
                                        && pSinkHelper.m_postDropObjectsDelegate.Equals(value))) {
                                this.m_aEventSinkHelpers.RemoveAt(index);
                                m_ConnectionPoint.Unadvise(pSinkHelper.m_dwCookie);
                                // True only for the removal that empties the whole list.
                                if ((nCount <= 1)) {
                                    System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
                                    this.m_ConnectionPoint = null;
                                    this.m_aEventSinkHelpers = null;
                                }
                                break;
                            }
                        }
                    }
                }
                finally {
                    if (lockTaken) {
                        System.Threading.Monitor.Exit(this);
                    }
                }
            }
        }
        
        /// <summary>
        /// graphBoundsChange handlers are registered and released like every other event.
        /// </summary>
        public event SoldeTro._DTSGraphEditorEvents_graphBoundsChangeEventHandler graphBoundsChange {
            add {
                _DTSGraphEditorEvents_SinkHelper pSinkHelper;
                int dwCookie;
                // Lock the current object
                bool lockTaken = false;
                try {
                    System.Threading.Monitor.Enter(this, ref lockTaken);
                    // If the connection point is not created, do that here.
                    if ((m_ConnectionPoint == null)) {
                        // After a full release, this starts a new connection and list.
                        Init();
                    }
                    // Create an event sink for the incoming call.
                    pSinkHelper = new _DTSGraphEditorEvents_SinkHelper();
                    dwCookie = 0;
                    // Advise the connection point to call our event sink.
                    m_ConnectionPoint.Advise(pSinkHelper, out dwCookie);
                    pSinkHelper.m_dwCookie = dwCookie;
                    pSinkHelper.m_graphBoundsChangeDelegate = value;
                    // Store the sink helper to the array list of helper objects as well as the delegate object.
                    this.m_aEventSinkHelpers.Add(pSinkHelper);
                }
                finally {
                    if (lockTaken) {
                        System.Threading.Monitor.Exit(this);
                    }
                }
            }
            remove {
                int index;
                int nCount;
                _DTSGraphEditorEvents_SinkHelper pSinkHelper;
                // Lock the current object
                bool lockTaken = false;
                try {
                    System.Threading.Monitor.Enter(this, ref lockTaken);
                    if ((this.m_aEventSinkHelpers != null)) {
                        nCount = this.m_aEventSinkHelpers.Count;
                        // Search the list of event helpers for the one that is handling the event that is being unadvised and remove from tracking list.
                        for (index = 0; index < nCount; index = (index + 1)) {
                            pSinkHelper = ((_DTSGraphEditorEvents_SinkHelper)(this.m_aEventSinkHelpers[index]));
                            // An equal delegate is enough to match; the exact instance is not
                            // required.
                            if (((pSinkHelper.m_graphBoundsChangeDelegate != null) 
                                        && pSinkHelper.m_graphBoundsChangeDelegate.Equals(value))) {
                                this.m_aEventSinkHelpers.RemoveAt(index);
                                m_ConnectionPoint.Unadvise(pSinkHelper.m_dwCookie);
                                if ((nCount <= 1)) {
                                    System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
                                    this.m_ConnectionPoint = null;
                                    this.m_aEventSinkHelpers = null;
                                }
                                // Only one helper goes per remove call.
                                break;
                            }
                        }
                    }
                }
                finally {
                    if (lockTaken) {
                        System.Threading.Monitor.Exit(this);
                    }
                }
            }
        }
        
        /// <summary>
        /// readData handlers each own an advised sink tracked in the shared list.
        /// </summary>
        public event SoldeTro._DTSGraphEditorEvents_readDataEventHandler readData {
            add {
                _DTSGraphEditorEvents_SinkHelper pSinkHelper;
                int dwCookie;
                // Lock the current object
                bool lockTaken = false;
                try {
                    System.Threading.Monitor.Enter(this, ref lockTaken);
                    // If the connection point is not created, do that here.
                    if ((m_ConnectionPoint == null)) {
                        Init();
                    }
                    // Create an event sink for the incoming call.
                    pSinkHelper = new _DTSGraphEditorEvents_SinkHelper();
                    dwCookie = 0;
                    // Advise the connection point to call our event sink.
                    m_ConnectionPoint.Advise(pSinkHelper, out dwCookie);
                    pSinkHelper.m_dwCookie = dwCookie;
                    // Repeated adds of the same delegate each create their own helper here.
                    pSinkHelper.m_readDataDelegate = value;
                    // Store the sink helper to the array list of helper objects as well as the delegate object.
                    this.m_aEventSinkHelpers.Add(pSinkHelper);
                }
                finally {
                    if (lockTaken) {
                        System.Threading.Monitor.Exit(this);
                    }
                }
            }
            remove {
                int index;
                int nCount;
                _DTSGraphEditorEvents_SinkHelper pSinkHelper;
                // Lock the current object
                bool lockTaken = false;
                try {
                    System.Threading.Monitor.Enter(this, ref lockTaken);
                    if ((this.m_aEventSinkHelpers != null)) {
                        nCount = this.m_aEventSinkHelpers.Count;
                        // Search the list of event helpers for the one that is handling the event that is being unadvised and remove from tracking list.
                        for (index = 0; index < nCount; index = (index + 1)) {
                            pSinkHelper = ((_DTSGraphEditorEvents_SinkHelper)(this.m_aEventSinkHelpers[index]));
                            // Helpers for other events have no readData delegate set and are
                            // skipped.
                            if (((pSinkHelper.m_readDataDelegate != null) 
                                        && pSinkHelper.m_readDataDelegate.Equals(value))) {
                                this.m_aEventSinkHelpers.RemoveAt(index);
                                m_ConnectionPoint.Unadvise(pSinkHelper.m_dwCookie);
                                // The connection point is released only when this removal leaves
                                // no helper at all.
                                if ((nCount <= 1)) {
                                    System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
                                    this.m_ConnectionPoint = null;
                                    this.m_aEventSinkHelpers = null;
                                }
                                break;
                            }
                        }
                    }
                }
                finally {
                    if (lockTaken) {
                        System.Threading.Monitor.Exit(this);
                    }
                }
            }
        }
        
        /// <summary>
        /// writeData handlers follow the same add and remove rules under the same lock.
        /// </summary>
        public event SoldeTro._DTSGraphEditorEvents_writeDataEventHandler writeData {
            add {
                _DTSGraphEditorEvents_SinkHelper pSinkHelper;
                int dwCookie;
                // Lock the current object
                bool lockTaken = false;
                try {
                    System.Threading.Monitor.Enter(this, ref lockTaken);
                    // If the connection point is not created, do that here.
                    if ((m_ConnectionPoint == null)) {
                        Init();
                    }
                    // Create an event sink for the incoming call.
                    pSinkHelper = new _DTSGraphEditorEvents_SinkHelper();
                    dwCookie = 0;
                    // Advise the connection point to call our event sink.
                    m_ConnectionPoint.Advise(pSinkHelper, out dwCookie);
                    pSinkHelper.m_dwCookie = dwCookie;
                    // The field set here is the one the remove accessor searches for.
                    pSinkHelper.m_writeDataDelegate = value;
                    // Store the sink helper to the array list of helper objects as well as the delegate object.
                    this.m_aEventSinkHelpers.Add(pSinkHelper);
                }
                finally {
                    if (lockTaken) {
                        System.Threading.Monitor.Exit(this);
                    }
                }
            }
            remove {
                int index;
                int nCount;
                _DTSGraphEditorEvents_SinkHelper pSinkHelper;
                // Lock the current object
                bool lockTaken = false;
                try {
                    System.Threading.Monitor.Enter(this, ref lockTaken);
                    // With the list null, nothing is advised and the remove is a no-op.
                    if ((this.m_aEventSinkHelpers != null)) {
                        nCount = this.m_aEventSinkHelpers.Count;
                        // Search the list of event helpers for the one that is handling the event that is being unadvised and remove from tracking list.
                        for (index = 0; index < nCount; index = (index + 1)) {
                            pSinkHelper = ((_DTSGraphEditorEvents_SinkHelper)(this.m_aEventSinkHelpers[index]));
                            if (((pSinkHelper.m_writeDataDelegate != null) 
                                        && pSinkHelper.m_writeDataDelegate.Equals(value))) {
                                this.m_aEventSinkHelpers.RemoveAt(index);
                                m_ConnectionPoint.Unadvise(pSinkHelper.m_dwCookie);
                                if ((nCount <= 1)) {
                                    System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
                                    this.m_ConnectionPoint = null;
                                    this.m_aEventSinkHelpers = null;
                                }
                                // Stopping after RemoveAt keeps the loop inside the shortened
                                // list.
                                break;
                            }
                        }
                    }
                }
                finally {
                    if (lockTaken) {
                        System.Threading.Monitor.Exit(this);
                    }
                }
            }
        }
        
        /// <summary>
        /// postInPlaceEdit handlers share the connection point and list with all other events.
        /// </summary>
        public event SoldeTro._DTSGraphEditorEvents_postInPlaceEditEventHandler postInPlaceEdit {
            add {
                _DTSGraphEditorEvents_SinkHelper pSinkHelper;
                int dwCookie;
                // Lock the current object
                bool lockTaken = false;
                try {
                    System.Threading.Monitor.Enter(this, ref lockTaken);
                    // If the connection point is not created, do that here.
                    if ((m_ConnectionPoint == null)) {
                        // Init is skipped while any handler of any event is tracked.
                        Init();
                    }
                    // Create an event sink for the incoming call.
                    pSinkHelper = new _DTSGraphEditorEvents_SinkHelper();
                    dwCookie = 0;
                    // Advise the connection point to call our event sink.
                    m_ConnectionPoint.Advise(pSinkHelper, out dwCookie);
                    pSinkHelper.m_dwCookie = dwCookie;
                    pSinkHelper.m_postInPlaceEditDelegate = value;
                    // Store the sink helper to the array list of helper objects as well as the delegate object.
                    this.m_aEventSinkHelpers.Add(pSinkHelper);
                }
                finally {
                    if (lockTaken) {
                        System.Threading.Monitor.Exit(this);
                    }
                }
            }
            remove {
                int index;
                int nCount;
                _DTSGraphEditorEvents_SinkHelper pSinkHelper;
                // Lock the current object
                bool lockTaken = false;
                try {
                    System.Threading.Monitor.Enter(this, ref lockTaken);
                    if ((this.m_aEventSinkHelpers != null)) {
                        nCount = this.m_aEventSinkHelpers.Count;
                        // Search the list of event helpers for the one that is handling the event that is being unadvised and remove from tracking list.
                        for (index = 0; index < nCount; index = (index + 1)) {
                            pSinkHelper = ((_DTSGraphEditorEvents_SinkHelper)(this.m_aEventSinkHelpers[index]));
                            // Matching uses delegate equality, so an equal handler built again
                            // removes the earlier one.
                            if (((pSinkHelper.m_postInPlaceEditDelegate != null) 
                                        && pSinkHelper.m_postInPlaceEditDelegate.Equals(value))) {
                                this.m_aEventSinkHelpers.RemoveAt(index);
                                m_ConnectionPoint.Unadvise(pSinkHelper.m_dwCookie);
                                // Example: one tracked helper gives nCount 1, so this removal also
                                // releases the connection point.
                                if ((nCount <= 1)) {
                                    System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
                                    this.m_ConnectionPoint = null;
                                    this.m_aEventSinkHelpers = null;
                                }
                                break;
                            }
                        }
                    }
                }
                finally {
                    if (lockTaken) {
                        System.Threading.Monitor.Exit(this);
                    }
                }
            }
        }
        
        /// <summary>
        /// OLEDragDrop handlers each get their own advised sink and cookie.
        /// </summary>
        public event SoldeTro._DTSGraphEditorEvents_OLEDragDropEventHandler OLEDragDrop {
            add {
                _DTSGraphEditorEvents_SinkHelper pSinkHelper;
                int dwCookie;
                // Lock the current object
                bool lockTaken = false;
                try {
                    System.Threading.Monitor.Enter(this, ref lockTaken);
                    // If the connection point is not created, do that here.
                    if ((m_ConnectionPoint == null)) {
                        Init();
                    }
                    // Create an event sink for the incoming call.
                    pSinkHelper = new _DTSGraphEditorEvents_SinkHelper();
                    dwCookie = 0;
                    // Advise the connection point to call our event sink.
                    m_ConnectionPoint.Advise(pSinkHelper, out dwCookie);
                    pSinkHelper.m_dwCookie = dwCookie;
                    // Only the OLEDragDrop field of this helper is set.
                    pSinkHelper.m_OLEDragDropDelegate = value;
                    // Store the sink helper to the array list of helper objects as well as the delegate object.
                    this.m_aEventSinkHelpers.Add(pSinkHelper);
                }
                finally {
                    if (lockTaken) {
                        System.Threading.Monitor.Exit(this);
                    }
                }
            }
            remove {
                int index;
                int nCount;
                _DTSGraphEditorEvents_SinkHelper pSinkHelper;
                // Lock the current object
                bool lockTaken = false;
                try {
                    System.Threading.Monitor.Enter(this, ref lockTaken);
                    if ((this.m_aEventSinkHelpers != null)) {
                        nCount = this.m_aEventSinkHelpers.Count;
                        // Search the list of event helpers for the one that is handling the event that is being unadvised and remove from tracking list.
                        for (index = 0; index < nCount; index = (index + 1)) {
                            pSinkHelper = ((_DTSGraphEditorEvents_SinkHelper)(this.m_aEventSinkHelpers[index]));
                            // Helpers without an OLEDragDrop delegate belong elsewhere and are
                            // passed over.
                            if (((pSinkHelper.m_OLEDragDropDelegate != null) 
                                        && pSinkHelper.m_OLEDragDropDelegate.Equals(value))) {
                                this.m_aEventSinkHelpers.RemoveAt(index);
                                m_ConnectionPoint.Unadvise(pSinkHelper.m_dwCookie);
                                if ((nCount <= 1)) {
                                    System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
                                    this.m_ConnectionPoint = null;
                                    this.m_aEventSinkHelpers = null;
                                }
                                // The first matching helper is removed, and the rest stay advised.
                                break;
                            }
                        }
                    }
                }
                finally {
                    if (lockTaken) {
                        System.Threading.Monitor.Exit(this);
                    }
                }
            }
        }
        
        /// <summary>
        /// OLEDragEnter handlers follow the same shared registration scheme.
        /// </summary>
        public event SoldeTro._DTSGraphEditorEvents_OLEDragEnterEventHandler OLEDragEnter {
            add {
                _DTSGraphEditorEvents_SinkHelper pSinkHelper;
                int dwCookie;
                // Lock the current object
                bool lockTaken = false;
                try {
                    System.Threading.Monitor.Enter(this, ref lockTaken);
                    // If the connection point is not created, do that here.
                    if ((m_ConnectionPoint == null)) {
                        Init();
                    }
                    // Create an event sink for the incoming call.
                    pSinkHelper = new _DTSGraphEditorEvents_SinkHelper();
                    dwCookie = 0;
                    // Advise the connection point to call our event sink.
                    m_ConnectionPoint.Advise(pSinkHelper, out dwCookie);
                    // This cookie is handed back to Unadvise when the handler is removed.
                    pSinkHelper.m_dwCookie = dwCookie;
                    pSinkHelper.m_OLEDragEnterDelegate = value;
                    // Store the sink helper to the array list of helper objects as well as the delegate object.
                    this.m_aEventSinkHelpers.Add(pSinkHelper);
                }
                finally {
                    if (lockTaken) {
                        System.Threading.Monitor.Exit(this);
                    }
                }
            }
            remove {
                int index;
                int nCount;
                _DTSGraphEditorEvents_SinkHelper pSinkHelper;
                // Lock the current object
                bool lockTaken = false;
                try {
                    System.Threading.Monitor.Enter(this, ref lockTaken);
                    // The list is null before any add and after the last release, and the remove
                    // then does nothing.
                    if ((this.m_aEventSinkHelpers != null)) {
                        nCount = this.m_aEventSinkHelpers.Count;
                        // Search the list of event helpers for the one that is handling the event that is being unadvised and remove from tracking list.
                        for (index = 0; index < nCount; index = (index + 1)) {
                            pSinkHelper = ((_DTSGraphEditorEvents_SinkHelper)(this.m_aEventSinkHelpers[index]));
                            if (((pSinkHelper.m_OLEDragEnterDelegate != null) 
                                        && pSinkHelper.m_OLEDragEnterDelegate.Equals(value))) {
                                this.m_aEventSinkHelpers.RemoveAt(index);
                                m_ConnectionPoint.Unadvise(pSinkHelper.m_dwCookie);
                                // True only when this removal empties the list for all events.
                                if ((nCount <= 1)) {
                                    System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
                                    this.m_ConnectionPoint = null;
                                    this.m_aEventSinkHelpers = null;
                                }
                                break;
                            }
                        }
                    }
                }
                finally {
                    if (lockTaken) {
                        System.Threading.Monitor.Exit(this);
                    }
                }
            }
        }
        
        /// <summary>
        /// OLEDragLeave handlers are tracked in the same list as every other event.
        /// </summary>
        public event SoldeTro._DTSGraphEditorEvents_OLEDragLeaveEventHandler OLEDragLeave {
            add {
                _DTSGraphEditorEvents_SinkHelper pSinkHelper;
                int dwCookie;
                // Lock the current object
                bool lockTaken = false;
                try {
                    System.Threading.Monitor.Enter(this, ref lockTaken);
                    // If the connection point is not created, do that here.
                    if ((m_ConnectionPoint == null)) {
                        // Runs only when no connection point is held, and always supplies a new
                        // list with it.
                        Init();
                    }
                    // Create an event sink for the incoming call.
                    pSinkHelper = new _DTSGraphEditorEvents_SinkHelper();
                    dwCookie = 0;
                    // Advise the connection point to call our event sink.
                    m_ConnectionPoint.Advise(pSinkHelper, out dwCookie);
                    pSinkHelper.m_dwCookie = dwCookie;
                    pSinkHelper.m_OLEDragLeaveDelegate = value;
                    // Store the sink helper to the array list of helper objects as well as the delegate object.
                    this.m_aEventSinkHelpers.Add(pSinkHelper);
                }
                finally {
                    if (lockTaken) {
                        System.Threading.Monitor.Exit(this);
                    }
                }
            }
            remove {
                int index;
                int nCount;
                _DTSGraphEditorEvents_SinkHelper pSinkHelper;
                // Lock the current object
                bool lockTaken = false;
                try {
                    System.Threading.Monitor.Enter(this, ref lockTaken);
                    if ((this.m_aEventSinkHelpers != null)) {
                        nCount = this.m_aEventSinkHelpers.Count;
                        // Search the list of event helpers for the one that is handling the event that is being unadvised and remove from tracking list.
                        for (index = 0; index < nCount; index = (index + 1)) {
                            pSinkHelper = ((_DTSGraphEditorEvents_SinkHelper)(this.m_aEventSinkHelpers[index]));
                            // A handler never added to OLEDragLeave does not match and causes no
                            // COM call.
                            if (((pSinkHelper.m_OLEDragLeaveDelegate != null) 
                                        && pSinkHelper.m_OLEDragLeaveDelegate.Equals(value))) {
                                this.m_aEventSinkHelpers.RemoveAt(index);
                                m_ConnectionPoint.Unadvise(pSinkHelper.m_dwCookie);
                                if ((nCount <= 1)) {
                                    System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
                                    this.m_ConnectionPoint = null;
                                    this.m_aEventSinkHelpers = null;
                                }
                                // The loop must end here because RemoveAt changed the list size.
                                break;
                            }
                        }
                    }
                }
                finally {
                    if (lockTaken) {
                        System.Threading.Monitor.Exit(this);
                    }
                }
            }
        }
        
        /// <summary>
        /// OLEDragOver handlers each hold one registration with the component.
        /// </summary>
        public event SoldeTro._DTSGraphEditorEvents_OLEDragOverEventHandler OLEDragOver {
            add {
                _DTSGraphEditorEvents_SinkHelper pSinkHelper;
                int dwCookie;
                // Lock the current object
                bool lockTaken = false;
                try {
                    System.Threading.Monitor.Enter(this, ref lockTaken);
                    // If the connection point is not created, do that here.
                    if ((m_ConnectionPoint == null)) {
                        Init();
                    }
                    // Create an event sink for the incoming call.
                    pSinkHelper = new _DTSGraphEditorEvents_SinkHelper();
                    dwCookie = 0;
                    // Advise the connection point to call our event sink.
                    m_ConnectionPoint.Advise(pSinkHelper, out dwCookie);
                    pSinkHelper.m_dwCookie = dwCookie;
                    // Duplicate adds are not merged; each gets its own helper.
                    pSinkHelper.m_OLEDragOverDelegate = value;
                    // Store the sink helper to the array list of helper objects as well as the delegate object.
                    this.m_aEventSinkHelpers.Add(pSinkHelper);
                }
                finally {
                    if (lockTaken) {
                        System.Threading.Monitor.Exit(this);
                    }
                }
            }
            remove {
                int index;
                int nCount;
                _DTSGraphEditorEvents_SinkHelper pSinkHelper;
                // Lock the current object
                bool lockTaken = false;
                try {
                    System.Threading.Monitor.Enter(this, ref lockTaken);
                    if ((this.m_aEventSinkHelpers != null)) {
                        nCount = this.m_aEventSinkHelpers.Count;
                        // Search the list of event helpers for the one that is handling the event that is being unadvised and remove from tracking list.
                        for (index = 0; index < nCount; index = (index + 1)) {
                            pSinkHelper = ((_DTSGraphEditorEvents_SinkHelper)(this.m_aEventSinkHelpers[index]));
                            // Combined delegates match only a helper holding the same invocation
                            // list.
                            if (((pSinkHelper.m_OLEDragOverDelegate != null) 
                                        && pSinkHelper.m_OLEDragOverDelegate.Equals(value))) {
                                this.m_aEventSinkHelpers.RemoveAt(index);
                                m_ConnectionPoint.Unadvise(pSinkHelper.m_dwCookie);
                                if ((nCount <= 1)) {
                                    // Release drops the wrapper only after the final helper of any
                                    // event is removed.
                                    System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
                                    this.m_ConnectionPoint = null;
                                    this.m_aEventSinkHelpers = null;
                                }
                                break;
                            }
                        }
                    }
                }
                finally {
                    if (lockTaken) {
                        System.Threading.Monitor.Exit(this);
                    }
                }
            }
        }
        
        /// <summary>
        /// KeyDown handlers use the shared lock, list and connection point.
        /// </summary>
        public event SoldeTro._DTSGraphEditorEvents_KeyDownEventHandler KeyDown {
            add {
                _DTSGraphEditorEvents_SinkHelper pSinkHelper;
                int dwCookie;
                // Lock the current object
                bool lockTaken = false;
                try {
                    System.Threading.Monitor.Enter(this, ref lockTaken);
                    // If the connection point is not created, do that here.
                    if ((m_ConnectionPoint == null)) {
                        Init();
                    }
                    // Create an event sink for the incoming call.
                    pSinkHelper = new _DTSGraphEditorEvents_SinkHelper();
                    dwCookie = 0;
                    // Advise the connection point to call our event sink.
                    m_ConnectionPoint.Advise(pSinkHelper, out dwCookie);
                    pSinkHelper.m_dwCookie = dwCookie;
                    // The helper is linked to KeyDown only through this field.
                    pSinkHelper.m_KeyDownDelegate = value;
                    // Store the sink helper to the array list of helper objects as well as the delegate object.
                    this.m_aEventSinkHelpers.Add(pSinkHelper);
                }
                finally {
                    if (lockTaken) {
                        System.Threading.Monitor.Exit(this);
                    }
                }
            }
            remove {
                int index;
                int nCount;
                _DTSGraphEditorEvents_SinkHelper pSinkHelper;
                // Lock the current object
                bool lockTaken = false;
                try {
                    System.Threading.Monitor.Enter(this, ref lockTaken);
                    if ((this.m_aEventSinkHelpers != null)) {
                        nCount = this.m_aEventSinkHelpers.Count;
                        // Search the list of event helpers for the one that is handling the event that is being unadvised and remove from tracking list.
                        for (index = 0; index < nCount; index = (index + 1)) {
                            pSinkHelper = ((_DTSGraphEditorEvents_SinkHelper)(this.m_aEventSinkHelpers[index]));
                            // Helpers of other events fail the null test and are skipped.
                            if (((pSinkHelper.m_KeyDownDelegate != null) 
                                        && pSinkHelper.m_KeyDownDelegate.Equals(value))) {
                                this.m_aEventSinkHelpers.RemoveAt(index);
                                m_ConnectionPoint.Unadvise(pSinkHelper.m_dwCookie);
                                if ((nCount <= 1)) {
                                    System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
                                    this.m_ConnectionPoint = null;
                                    this.m_aEventSinkHelpers = null;
                                }
                                // One equal handler is removed per call.
                                break;
                            }
                        }
                    }
                }
                finally {
                    if (lockTaken) {
                        System.Threading.Monitor.Exit(this);
                    }
                }
            }
        }
        
        /// <summary>
        /// KeyPress handlers follow the same one-sink-per-handler scheme.
        /// </summary>
        public event SoldeTro._DTSGraphEditorEvents_KeyPressEventHandler KeyPress {
            add {
                _DTSGraphEditorEvents_SinkHelper pSinkHelper;
                int dwCookie;
                // Lock the current object
                bool lockTaken = false;
                try {
                    System.Threading.Monitor.Enter(this, ref lockTaken);
                    // If the connection point is not created, do that here.
                    if ((m_ConnectionPoint == null)) {
                        Init();
                    }
                    // Create an event sink for the incoming call.
                    pSinkHelper = new _DTSGraphEditorEvents_SinkHelper();
                    dwCookie = 0;
                    // Advise the connection point to call our event sink.
                    m_ConnectionPoint.Advise(pSinkHelper, out dwCookie);
                    // Keeping this cookie is what allows the remove accessor to unadvise this
                    // sink.
                    pSinkHelper.m_dwCookie = dwCookie;
                    pSinkHelper.m_KeyPressDelegate = value;
                    // Store the sink helper to the array list of helper objects as well as the delegate object.
                    this.m_aEventSinkHelpers.Add(pSinkHelper);
                }
                finally {
                    if (lockTaken) {
                        System.Threading.Monitor.Exit(this);
                    }
                }
            }
            remove {
                int index;
                int nCount;
                _DTSGraphEditorEvents_SinkHelper pSinkHelper;
                // Lock the current object
                bool lockTaken = false;
                try {
                    System.Threading.Monitor.Enter(this, ref lockTaken);
                    // Skips the search when no handler of any event is tracked.
                    if ((this.m_aEventSinkHelpers != null)) {
                        nCount = this.m_aEventSinkHelpers.Count;
                        // Search the list of event helpers for the one that is handling the event that is being unadvised and remove from tracking list.
                        for (index = 0; index < nCount; index = (index + 1)) {
                            pSinkHelper = ((_DTSGraphEditorEvents_SinkHelper)(this.m_aEventSinkHelpers[index]));
                            if (((pSinkHelper.m_KeyPressDelegate != null) 
                                        && pSinkHelper.m_KeyPressDelegate.Equals(value))) {
                                this.m_aEventSinkHelpers.RemoveAt(index);
                                m_ConnectionPoint.Unadvise(pSinkHelper.m_dwCookie);
                                // With other handlers still listed, nCount is above 1 and the
                                // connection point stays.
                                if ((nCount <= 1)) {
                                    System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
                                    this.m_ConnectionPoint = null;
                                    this.m_aEventSinkHelpers = null;
                                }
                                break;
                            }
                        }
                    }
                }
                finally {
                    if (lockTaken) {
                        System.Threading.Monitor.Exit(this);
                    }
                }
            }
        }
        
        /// <summary>
        /// KeyUp handlers share the single connection point with all other events.
        /// </summary>
        public event SoldeTro._DTSGraphEditorEvents_KeyUpEventHandler KeyUp {
            add {
                _DTSGraphEditorEvents_SinkHelper pSinkHelper;
                int dwCookie;
                // Lock the current object
                bool lockTaken = false;
                try {
                    System.Threading.Monitor.Enter(this, ref lockTaken);
                    // If the connection point is not created, do that here.
                    if ((m_ConnectionPoint == null)) {
                        // The first KeyUp add, with nothing else tracked, runs Init to connect.
                        Init();
                    }
                    // Create an event sink for the incoming call.
                    pSinkHelper = new _DTSGraphEditorEvents_SinkHelper();
                    dwCookie = 0;
                    // Advise the connection point to call our event sink.
                    m_ConnectionPoint.Advise(pSinkHelper, out dwCookie);
                    pSinkHelper.m_dwCookie = dwCookie;
                    pSinkHelper.m_KeyUpDelegate = value;
                    // Store the sink helper to the array list of helper objects as well as the delegate object.
                    this.m_aEventSinkHelpers.Add(pSinkHelper);
                }
                finally {
                    if (lockTaken) {
                        System.Threading.Monitor.Exit(this);
                    }
                }
            }
            remove {
                int index;
                int nCount;
                _DTSGraphEditorEvents_SinkHelper pSinkHelper;
                // Lock the current object
                bool lockTaken = false;
                try {
                    System.Threading.Monitor.Enter(this, ref lockTaken);
                    if ((this.m_aEventSinkHelpers != null)) {
                        nCount = this.m_aEventSinkHelpers.Count;
                        // Search the list of event helpers for the one that is handling the event that is being unadvised and remove from tracking list.
                        for (index = 0; index < nCount; index = (index + 1)) {
                            pSinkHelper = ((_DTSGraphEditorEvents_SinkHelper)(this.m_aEventSinkHelpers[index]));
                            // Equal delegates match regardless of instance; unequal ones never do.
                            if (((pSinkHelper.m_KeyUpDelegate != null) 
                                        && pSinkHelper.m_KeyUpDelegate.Equals(value))) {
                                this.m_aEventSinkHelpers.RemoveAt(index);
                                m_ConnectionPoint.Unadvise(pSinkHelper.m_dwCookie);
                                if ((nCount <= 1)) {
                                    System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
                                    this.m_ConnectionPoint = null;
                                    this.m_aEventSinkHelpers = null;
                                }
                                // Stopping after removal keeps index within the shortened list.
                                break;
                            }
                        }
                    }
                }
                finally {
                    if (lockTaken) {
                        System.Threading.Monitor.Exit(this);
                    }
                }
            }
        }
        
        /// <summary>
        /// MouseDown handlers each get a separate advised sink.
        /// </summary>
        public event SoldeTro._DTSGraphEditorEvents_MouseDownEventHandler MouseDown {
            add {
                _DTSGraphEditorEvents_SinkHelper pSinkHelper;
                int dwCookie;
                // Lock the current object
                bool lockTaken = false;
                try {
                    System.Threading.Monitor.Enter(this, ref lockTaken);
                    // If the connection point is not created, do that here.
                    if ((m_ConnectionPoint == null)) {
                        Init();
                    }
                    // Create an event sink for the incoming call.
                    pSinkHelper = new _DTSGraphEditorEvents_SinkHelper();
                    dwCookie = 0;
                    // Advise the connection point to call our event sink.
                    m_ConnectionPoint.Advise(pSinkHelper, out dwCookie);
                    pSinkHelper.m_dwCookie = dwCookie;
                    // Only the MouseDown field is set, keeping the helper tied to this event.
                    pSinkHelper.m_MouseDownDelegate = value;
                    // Store the sink helper to the array list of helper objects as well as the delegate object.
                    this.m_aEventSinkHelpers.Add(pSinkHelper);
                }
                finally {
                    if (lockTaken) {
                        System.Threading.Monitor.Exit(this);
                    }
                }
            }
            remove {
                int index;
                int nCount;
                _DTSGraphEditorEvents_SinkHelper pSinkHelper;
                // Lock the current object
                bool lockTaken = false;
                try {
                    System.Threading.Monitor.Enter(this, ref lockTaken);
                    if ((this.m_aEventSinkHelpers != null)) {
                        nCount = this.m_aEventSinkHelpers.Count;
                        // Search the list of event helpers for the one that is handling the event that is being unadvised and remove from tracking list.
                        for (index = 0; index < nCount; index = (index + 1)) {
                            pSinkHelper = ((_DTSGraphEditorEvents_SinkHelper)(this.m_aEventSinkHelpers[index]));
                            // The null test filters out helpers of every other event.
                            if (((pSinkHelper.m_MouseDownDelegate != null) 
                                        && pSinkHelper.m_MouseDownDelegate.Equals(value))) {
                                this.m_aEventSinkHelpers.RemoveAt(index);
                                m_ConnectionPoint.Unadvise(pSinkHelper.m_dwCookie);
                                // Release happens only when this was the last helper in the list.
                                if ((nCount <= 1)) {
                                    System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
                                    this.m_ConnectionPoint = null;
                                    this.m_aEventSinkHelpers = null;
                                }
                                break;
                            }
                        }
                    }
                }
                finally {
                    if (lockTaken) {
                        System.Threading.Monitor.Exit(this);
                    }
                }
            }
        }
        
        /// <summary>
        /// MouseMove handlers follow the same rules under the same lock.
        /// </summary>
        public event SoldeTro._DTSGraphEditorEvents_MouseMoveEventHandler MouseMove {
            add {
                _DTSGraphEditorEvents_SinkHelper pSinkHelper;
                int dwCookie;
                // Lock the current object
                bool lockTaken = false;
                try {
                    System.Threading.Monitor.Enter(this, ref lockTaken);
                    // If the connection point is not created, do that here.
                    if ((m_ConnectionPoint == null)) {
                        Init();
                    }
                    // Create an event sink for the incoming call.
                    pSinkHelper = new _DTSGraphEditorEvents_SinkHelper();
                    dwCookie = 0;
                    // Advise the connection point to call our event sink.
                    m_ConnectionPoint.Advise(pSinkHelper, out dwCookie);
                    pSinkHelper.m_dwCookie = dwCookie;
                    // Each add creates its own helper and cookie, even for a repeated delegate.
                    pSinkHelper.m_MouseMoveDelegate = value;
                    // Store the sink helper to the array list of helper objects as well as the delegate object.
                    this.m_aEventSinkHelpers.Add(pSinkHelper);
                }
                finally {
                    if (lockTaken) {
                        System.Threading.Monitor.Exit(this);
                    }
                }
            }
            remove {
                int index;
                int nCount;
                _DTSGraphEditorEvents_SinkHelper pSinkHelper;
                // Lock the current object
                bool lockTaken = false;
                try {
                    System.Threading.Monitor.Enter(this, ref lockTaken);
                    // The list is null when nothing is tracked, and removal then does nothing.
                    if ((this.m_aEventSinkHelpers != null)) {
                        nCount = this.m_aEventSinkHelpers.Count;
                        // Search the list of event helpers for the one that is handling the event that is being unadvised and remove from tracking list.
                        for (index = 0; index < nCount; index = (index + 1)) {
                            pSinkHelper = ((_DTSGraphEditorEvents_SinkHelper)(this.m_aEventSinkHelpers[index]));
                            if (((pSinkHelper.m_MouseMoveDelegate != null) 
                                        && pSinkHelper.m_MouseMoveDelegate.Equals(value))) {
                                this.m_aEventSinkHelpers.RemoveAt(index);
                                m_ConnectionPoint.Unadvise(pSinkHelper.m_dwCookie);
                                if ((nCount <= 1)) {
                                    System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
                                    this.m_ConnectionPoint = null;
                                    this.m_aEventSinkHelpers = null;
                                }
                                // A duplicate MouseMove handler needs its own remove, since the
                                // loop stops here.
                                break;
                            }
                        }
                    }
                }
                finally {
                    if (lockTaken) {
                        System.Threading.Monitor.Exit(this);
                    }
                }
            }
        }
        
        /// <summary>
        /// MouseUp handlers are registered and released like every other event.
        /// </summary>
        public event SoldeTro._DTSGraphEditorEvents_MouseUpEventHandler MouseUp {
            add {
                _DTSGraphEditorEvents_SinkHelper pSinkHelper;
                int dwCookie;
                // Lock the current object
                bool lockTaken = false;
                try {
                    System.Threading.Monitor.Enter(this, ref lockTaken);
                    // If the connection point is not created, do that here.
                    if ((m_ConnectionPoint == null)) {
                        // Init runs only while nothing is tracked, and sets up the connection
                        // point and list together.
                        Init();
                    }
                    // Create an event sink for the incoming call.
                    pSinkHelper = new _DTSGraphEditorEvents_SinkHelper();
                    dwCookie = 0;
                    // Advise the connection point to call our event sink.
                    m_ConnectionPoint.Advise(pSinkHelper, out dwCookie);
                    pSinkHelper.m_dwCookie = dwCookie;
                    pSinkHelper.m_MouseUpDelegate = value;
                    // Store the sink helper to the array list of helper objects as well as the delegate object.
                    this.m_aEventSinkHelpers.Add(pSinkHelper);
                }
                finally {
                    if (lockTaken) {
                        System.Threading.Monitor.Exit(this);
                    }
                }
            }
            remove {
                int index;
                int nCount;
                _DTSGraphEditorEvents_SinkHelper pSinkHelper;
                // Lock the current object
                bool lockTaken = false;
                try {
                    System.Threading.Monitor.Enter(this, ref lockTaken);
                    if ((this.m_aEventSinkHelpers != null)) {
                        nCount = this.m_aEventSinkHelpers.Count;
                        // Search the list of event helpers for the one that is handling the event that is being unadvised and remove from tracking list.
                        for (index = 0; index < nCount; index = (index + 1)) {
                            pSinkHelper = ((_DTSGraphEditorEvents_SinkHelper)(this.m_aEventSinkHelpers[index]));
                            // Only a helper holding an equal MouseUp delegate is removed.
                            if (((pSinkHelper.m_MouseUpDelegate != null) 
                                        && pSinkHelper.m_MouseUpDelegate.Equals(value))) {
                                this.m_aEventSinkHelpers.RemoveAt(index);
                                m_ConnectionPoint.Unadvise(pSinkHelper.m_dwCookie);
                                // nCount counts all events' helpers, so release waits until none
                                // remain.
                                if ((nCount <= 1)) {
                                    System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
                                    this.m_ConnectionPoint = null;
                                    this.m_aEventSinkHelpers = null;
                                }
                                break;
                            }
                        }
                    }
                }
                finally {
                    if (lockTaken) {
                        System.Threading.Monitor.Exit(this);
                    }
                }
            }
        }
        
        /// <summary>
        /// Only stores the container, so no COM connection is made until the first handler is
        /// added. The cast throws InvalidCastException when the object does not implement
        /// IConnectionPointContainer.
        /// </summary>
        public _DTSGraphEditorEvents_EventProvider(Object container) {
            m_ConnectionPointContainer = ((System.Runtime.InteropServices.ComTypes.IConnectionPointContainer)(container));
        }
        
        public void Dispose() {
            System.GC.SuppressFinalize(this);
        }
    }
}
