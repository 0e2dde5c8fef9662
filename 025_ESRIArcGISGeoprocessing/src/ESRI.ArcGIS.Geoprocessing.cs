/*
 * Bridges COM connection-point events from geoprocessing objects to .NET delegates for three event
 * interfaces: toolbox events, a second toolbox interface with a display-name event, and model
 * process events. Each interface has a sink helper, which implements the COM event interface and
 * forwards each callback to its delegate field if one is set, and an event provider that owns the
 * connection. A provider holds its container only through a weak reference and finds the
 * connection point on the first add. Every add creates a new helper, advises it and records its
 * cookie in a shared list; every remove finds the first helper with an equal delegate, unadvises
 * it by cookie, and releases the connection point when the last helper goes. All add and remove
 * methods lock on the provider instance.
 */
namespace ESRI.ArcGIS.Geoprocessing {
    
    
    /// <summary>
    /// Sink object handed to the COM connection point for toolbox events; the source calls its
    /// interface methods, and each one forwards to the matching delegate field. The provider
    /// creates one helper per subscribed handler and sets exactly one delegate on it, so a helper
    /// receives every event of the interface but acts only on the event it was created for. The
    /// other callbacks find their delegate null and return without doing anything.
    /// </summary>
    [System.Runtime.InteropServices.ClassInterfaceAttribute(System.Runtime.InteropServices.ClassInterfaceType.None)]
    [System.Runtime.InteropServices.TypeLibTypeAttribute(System.Runtime.InteropServices.TypeLibTypeFlags.FHidden)]
    public sealed class IGPToolboxEvents_SinkHelper : IGPToolboxEvents {
        
        /// <summary>
        /// Set by the provider's add method for this event only; it stays null on helpers created
        /// for the other five events, which is how remove tells the helpers apart.
        /// </summary>
        public IGPToolboxEvents_OnToolboxDeletedEventHandler m_OnToolboxDeletedDelegate;
        
        public IGPToolboxEvents_OnToolboxRenamedEventHandler m_OnToolboxRenamedDelegate;
        
        public IGPToolboxEvents_OnToolAddedEventHandler m_OnToolAddedDelegate;
        
        public IGPToolboxEvents_OnToolDeletedEventHandler m_OnToolDeletedDelegate;
        
        public IGPToolboxEvents_OnToolStoredEventHandler m_OnToolStoredDelegate;
        
        public IGPToolboxEvents_OnToolStateChangedEventHandler m_OnToolStateChangedDelegate;
        
        /// <summary>
        /// Connection cookie returned by Advise for this helper; the provider's remove methods pass
        /// it back to Unadvise, so it must stay unchanged while the helper is connected.
        /// </summary>
        public int m_dwCookie;
        
        /// <summary>
        /// Raised by the COM source; with no delegate set, the call returns quietly so the source
        /// never sees an error for an event this helper does not handle.
        /// </summary>
        public void OnToolboxDeleted() {
            if ((this.m_OnToolboxDeletedDelegate != null)) {
                this.m_OnToolboxDeletedDelegate();
                return;
            }
            return;
        }
        
        /// <summary>
        /// Both strings are passed on unchanged and in the same order the source supplied them; the
        /// null check makes helpers created for other events ignore this call.
        /// </summary>
        public void OnToolboxRenamed(string A_1, string A_2) {
            if ((this.m_OnToolboxRenamedDelegate != null)) {
                this.m_OnToolboxRenamedDelegate(A_1, A_2);
                return;
            }
            return;
        }
        
        /// <summary>
        /// Forwards the tool object as received; it returns quietly when this helper was created
        /// for a different event.
        /// </summary>
        public void OnToolAdded(IGPTool A_1) {
            if ((this.m_OnToolAddedDelegate != null)) {
                this.m_OnToolAddedDelegate(A_1);
                return;
            }
            return;
        }
        
        /// <summary>
        /// Same forwarding rule as the other callbacks: invoke only when the delegate for this
        /// event was assigned by the provider.
        /// </summary>
        public void OnToolDeleted(IGPTool A_1) {
            if ((this.m_OnToolDeletedDelegate != null)) {
                this.m_OnToolDeletedDelegate(A_1);
                return;
            }
            return;
        }
        
        /// <summary>
        /// Passes the stored tool straight to the handler; a helper subscribed to another event
        /// leaves this delegate null and does nothing.
        /// </summary>
        public void OnToolStored(IGPTool A_1) {
            if ((this.m_OnToolStoredDelegate != null)) {
                this.m_OnToolStoredDelegate(A_1);
                return;
            }
            return;
        }
        
        /// <summary>
        /// Forwards the tool whose state changed; when the delegate is null the notification is
        /// dropped for this helper only, since other helpers still get their own call.
        /// </summary>
        public void OnToolStateChanged(IGPTool A_1) {
            if ((this.m_OnToolStateChangedDelegate != null)) {
                this.m_OnToolStateChangedDelegate(A_1);
                return;
            }
            return;
        }

        /// <summary>
        /// Internal, so only code in this assembly, such as the provider, creates helpers. The
        /// cookie starts at 0 and is overwritten with the value from Advise before the helper is
        /// put in the list.
        /// </summary>
        internal IGPToolboxEvents_SinkHelper() {
            this.m_dwCookie = 0;
            this.m_OnToolboxDeletedDelegate = null;
            this.m_OnToolboxRenamedDelegate = null;
            this.m_OnToolAddedDelegate = null;
            this.m_OnToolDeletedDelegate = null;
            this.m_OnToolStoredDelegate = null;
            this.m_OnToolStateChangedDelegate = null;
        }
    }
    
    internal sealed partial class IGPToolboxEvents_EventProvider : IGPToolboxEvents_Event, System.IDisposable {
        
        /// <summary>
        /// Weak reference, so the provider does not keep the COM container alive; Init reads Target
        /// only when the first handler is added.
        /// </summary>
        private System.WeakReference m_wkConnectionPointContainer;
        
        /// <summary>
        /// One entry per successful add, in subscription order. It is null before the first add and
        /// again after the last handler is removed, and the remove methods treat null as nothing to
        /// remove.
        /// </summary>
        private System.Collections.ArrayList m_aEventSinkHelpers;
        
        /// <summary>
        /// Null means not connected: the add methods call Init when they see null, and remove sets
        /// it back to null after releasing it.
        /// </summary>
        private System.Runtime.InteropServices.ComTypes.IConnectionPoint m_ConnectionPoint;

        /// <summary>
        /// Looks up the connection point for the event interface by its interface id, built from
        /// the byte array, and starts an empty helper list. It runs only inside the lock, from an
        /// add method, when no connection point is held. The container must still be reachable
        /// through the weak reference and must support that interface, or the lookup call fails and
        /// the add throws before any helper is advised.
        /// </summary>
        private void Init() {
            System.Runtime.InteropServices.ComTypes.IConnectionPoint val = null;
            System.Guid tmpGuid = new System.Guid(new byte[] {
                        216, 
                        232, 
                        199, 
                        142, 
                        154, 
                        116, 
                        36, 
                        78, 
                        181, 
                        57, 
                        3, 
                        113, 
                        216, 
                        38, 
                        110, 
                        224});
            ((System.Runtime.InteropServices.ComTypes.IConnectionPointContainer)(this.m_wkConnectionPointContainer.Target)).FindConnectionPoint(ref tmpGuid, out val);
            // The out value is already typed as IConnectionPoint; it is stored as the connection
            // used by every later Advise and Unadvise.
            this.m_ConnectionPoint = ((System.Runtime.InteropServices.ComTypes.IConnectionPoint)(val));
            // A fresh list is needed because the last remove sets the field to null; Init is the
            // only place that creates it.
            this.m_aEventSinkHelpers = new System.Collections.ArrayList();
        }

        /// <summary>
        /// Subscribes a handler by giving it its own sink helper and COM connection. Adding the
        /// same delegate twice makes two connections, so the handler runs twice per event, and it
        /// takes two removes to stop both.
        /// </summary>
        public void add_OnToolboxDeleted(IGPToolboxEvents_OnToolboxDeletedEventHandler A_1) {
            IGPToolboxEvents_SinkHelper tmpSinkHelper;
            int tmpCookie;
            bool tmpLockTaken = false;
            try {
                // Enter with a ref flag lets the finally block release the lock only if it was
                // actually taken.
                System.Threading.Monitor.Enter(this, ref tmpLockTaken);
                // Connects on first use, or again after a remove emptied the list and dropped the
                // connection point.
                if ((this.m_ConnectionPoint == null)) {
                    this.Init();
                }
                tmpSinkHelper = new IGPToolboxEvents_SinkHelper();
                tmpCookie = 0;
                // If Advise throws, the helper is neither given the delegate nor added to the
                // list, and the exception leaves the method after the lock is released.
                this.m_ConnectionPoint.Advise(tmpSinkHelper, out tmpCookie);
                // Stored on the helper so that remove can later disconnect exactly this
                // connection.
                tmpSinkHelper.m_dwCookie = tmpCookie;
                tmpSinkHelper.m_OnToolboxDeletedDelegate = A_1;
                // Kept in the list so remove can find it by delegate; the list also holds the only
                // managed reference to the helper besides the COM source.
                this.m_aEventSinkHelpers.Add(tmpSinkHelper);
            }
            finally {
                if (tmpLockTaken) {
                    System.Threading.Monitor.Exit(this);
                }
            }
        }

        /// <summary>
        /// Unsubscribes one handler: scans the helpers in order and removes only the first whose
        /// delegate for this event equals A_1, using delegate equality of target and method. A
        /// delegate that was never added, or a call before any add, finds nothing and returns
        /// quietly.
        /// </summary>
        public void remove_OnToolboxDeleted(IGPToolboxEvents_OnToolboxDeletedEventHandler A_1) {
            bool tmpLockTaken = false;
            try {
                System.Threading.Monitor.Enter(this, ref tmpLockTaken);
                // Null here means Init never ran or the last handler was already removed, so there
                // is no connection to undo.
                if ((this.m_aEventSinkHelpers != null)) {
                    int tmpCount = this.m_aEventSinkHelpers.Count;
                    int i = 0;
                    // The guard keeps the do-while loop from reading index 0 of an empty list.
                    if ((0 < tmpCount)) {
                        do {
                            IGPToolboxEvents_SinkHelper tmpSinkHelper = ((IGPToolboxEvents_SinkHelper)(this.m_aEventSinkHelpers[i]));
                            // Helpers made for other toolbox events carry null in this field, so
                            // the null check skips them before Equals is called.
                            if (((tmpSinkHelper.m_OnToolboxDeletedDelegate != null) 
                                        && tmpSinkHelper.m_OnToolboxDeletedDelegate.Equals(A_1))) {
                                // Removed from the list before Unadvise, so if Unadvise throws,
                                // the list no longer holds the helper.
                                this.m_aEventSinkHelpers.RemoveAt(i);
                                this.m_ConnectionPoint.Unadvise(tmpSinkHelper.m_dwCookie);
                                // tmpCount is the count before RemoveAt, so a value of 1 means the
                                // list is now empty. For example, with one handler, removing it
                                // drops the count from 1 to 0, releases the connection point and
                                // nulls both fields, so the next add runs Init again.
                                if ((tmpCount <= 1)) {
                                    // Releases this wrapper's reference to the COM connection
                                    // point.
                                    System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                    this.m_ConnectionPoint = null;
                                    this.m_aEventSinkHelpers = null;
                                }
                                // Stopping at the first match means the index shift caused by
                                // RemoveAt never affects later iterations, and any duplicate
                                // subscriptions stay connected.
                                break;
                            }
                            i = (i + 1);
                        }
                        while ((i < tmpCount));
                    }
                }
            }
            finally {
                if (tmpLockTaken) {
                    System.Threading.Monitor.Exit(this);
                }
            }
        }
        
        /// <summary>
        /// Same pattern as the other add methods, storing the handler in the rename delegate; the
        /// handler later receives both strings from OnToolboxRenamed.
        /// </summary>
        public void add_OnToolboxRenamed(IGPToolboxEvents_OnToolboxRenamedEventHandler A_1) {
            IGPToolboxEvents_SinkHelper tmpSinkHelper;
            int tmpCookie;
            bool tmpLockTaken = false;
            try {
                System.Threading.Monitor.Enter(this, ref tmpLockTaken);
                if ((this.m_ConnectionPoint == null)) {
                    this.Init();
                }
                tmpSinkHelper = new IGPToolboxEvents_SinkHelper();
                tmpCookie = 0;
                this.m_ConnectionPoint.Advise(tmpSinkHelper, out tmpCookie);
                tmpSinkHelper.m_dwCookie = tmpCookie;
                // Only this field is set, so the new helper ignores the other five toolbox events.
                tmpSinkHelper.m_OnToolboxRenamedDelegate = A_1;
                this.m_aEventSinkHelpers.Add(tmpSinkHelper);
            }
            finally {
                if (tmpLockTaken) {
                    System.Threading.Monitor.Exit(this);
                }
            }
        }
        
        /// <summary>
        /// Matches on the rename delegate only; a helper with an equal delegate for a different
        /// event is never touched here.
        /// </summary>
        public void remove_OnToolboxRenamed(IGPToolboxEvents_OnToolboxRenamedEventHandler A_1) {
            bool tmpLockTaken = false;
            try {
                System.Threading.Monitor.Enter(this, ref tmpLockTaken);
                if ((this.m_aEventSinkHelpers != null)) {
                    int tmpCount = this.m_aEventSinkHelpers.Count;
                    int i = 0;
                    if ((0 < tmpCount)) {
                        do {
                            IGPToolboxEvents_SinkHelper tmpSinkHelper = ((IGPToolboxEvents_SinkHelper)(this.m_aEventSinkHelpers[i]));
                            if (((tmpSinkHelper.m_OnToolboxRenamedDelegate != null) 
                                        && tmpSinkHelper.m_OnToolboxRenamedDelegate.Equals(A_1))) {
                                this.m_aEventSinkHelpers.RemoveAt(i);
                                this.m_ConnectionPoint.Unadvise(tmpSinkHelper.m_dwCookie);
                                if ((tmpCount <= 1)) {
                                    System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                    this.m_ConnectionPoint = null;
                                    this.m_aEventSinkHelpers = null;
                                }
                                break;
                            }
                            i = (i + 1);
                        }
                        while ((i < tmpCount));
                    }
                }
            }
            finally {
                if (tmpLockTaken) {
                    System.Threading.Monitor.Exit(this);
                }
            }
        }
        
        /// <summary>
        /// Connects a handler for tool-added notifications with its own helper and cookie, creating
        /// the connection point if none is held.
        /// </summary>
        public void add_OnToolAdded(IGPToolboxEvents_OnToolAddedEventHandler A_1) {
            IGPToolboxEvents_SinkHelper tmpSinkHelper;
            int tmpCookie;
            bool tmpLockTaken = false;
            try {
                System.Threading.Monitor.Enter(this, ref tmpLockTaken);
                if ((this.m_ConnectionPoint == null)) {
                    this.Init();
                }
                tmpSinkHelper = new IGPToolboxEvents_SinkHelper();
                tmpCookie = 0;
                this.m_ConnectionPoint.Advise(tmpSinkHelper, out tmpCookie);
                tmpSinkHelper.m_dwCookie = tmpCookie;
                tmpSinkHelper.m_OnToolAddedDelegate = A_1;
                this.m_aEventSinkHelpers.Add(tmpSinkHelper);
            }
            finally {
                if (tmpLockTaken) {
                    System.Threading.Monitor.Exit(this);
                }
            }
        }
        
        /// <summary>
        /// Removes the first helper whose tool-added delegate equals A_1 and drops the connection
        /// point if that was the last helper of any event kind.
        /// </summary>
        public void remove_OnToolAdded(IGPToolboxEvents_OnToolAddedEventHandler A_1) {
            bool tmpLockTaken = false;
            try {
                System.Threading.Monitor.Enter(this, ref tmpLockTaken);
                if ((this.m_aEventSinkHelpers != null)) {
                    int tmpCount = this.m_aEventSinkHelpers.Count;
                    int i = 0;
                    if ((0 < tmpCount)) {
                        do {
                            IGPToolboxEvents_SinkHelper tmpSinkHelper = ((IGPToolboxEvents_SinkHelper)(this.m_aEventSinkHelpers[i]));
                            if (((tmpSinkHelper.m_OnToolAddedDelegate != null) 
                                        && tmpSinkHelper.m_OnToolAddedDelegate.Equals(A_1))) {
                                this.m_aEventSinkHelpers.RemoveAt(i);
                                this.m_ConnectionPoint.Unadvise(tmpSinkHelper.m_dwCookie);
                                // The last-helper test counts every helper in the shared list, not
                                // just tool-added ones, so the connection stays open while
                                // handlers for other toolbox events remain.
                                if ((tmpCount <= 1)) {
                                    System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                    this.m_ConnectionPoint = null;
                                    this.m_aEventSinkHelpers = null;
                                }
                                break;
                            }
                            i = (i + 1);
                        }
                        while ((i < tmpCount));
                    }
                }
            }
            finally {
                if (tmpLockTaken) {
                    System.Threading.Monitor.Exit(this);
                }
            }
        }
        
        /// <summary>
        /// Subscribes to tool deletion; each call adds exactly one helper and one COM connection.
        /// </summary>
        public void add_OnToolDeleted(IGPToolboxEvents_OnToolDeletedEventHandler A_1) {
            IGPToolboxEvents_SinkHelper tmpSinkHelper;
            int tmpCookie;
            bool tmpLockTaken = false;
            try {
                System.Threading.Monitor.Enter(this, ref tmpLockTaken);
                if ((this.m_ConnectionPoint == null)) {
                    this.Init();
                }
                tmpSinkHelper = new IGPToolboxEvents_SinkHelper();
                tmpCookie = 0;
                this.m_ConnectionPoint.Advise(tmpSinkHelper, out tmpCookie);
                tmpSinkHelper.m_dwCookie = tmpCookie;
                tmpSinkHelper.m_OnToolDeletedDelegate = A_1;
                this.m_aEventSinkHelpers.Add(tmpSinkHelper);
            }
            finally {
                if (tmpLockTaken) {
                    System.Threading.Monitor.Exit(this);
                }
            }
        }
        
        /// <summary>
        /// Mirror of the add above: unadvises by the stored cookie and leaves later duplicates of
        /// the same delegate in place.
        /// </summary>
        public void remove_OnToolDeleted(IGPToolboxEvents_OnToolDeletedEventHandler A_1) {
            bool tmpLockTaken = false;
            try {
                System.Threading.Monitor.Enter(this, ref tmpLockTaken);
                if ((this.m_aEventSinkHelpers != null)) {
                    int tmpCount = this.m_aEventSinkHelpers.Count;
                    int i = 0;
                    if ((0 < tmpCount)) {
                        do {
                            IGPToolboxEvents_SinkHelper tmpSinkHelper = ((IGPToolboxEvents_SinkHelper)(this.m_aEventSinkHelpers[i]));
                            if (((tmpSinkHelper.m_OnToolDeletedDelegate != null) 
                                        && tmpSinkHelper.m_OnToolDeletedDelegate.Equals(A_1))) {
                                this.m_aEventSinkHelpers.RemoveAt(i);
                                this.m_ConnectionPoint.Unadvise(tmpSinkHelper.m_dwCookie);
                                if ((tmpCount <= 1)) {
                                    System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                    this.m_ConnectionPoint = null;
                                    this.m_aEventSinkHelpers = null;
                                }
                                break;
                            }
                            i = (i + 1);
                        }
                        while ((i < tmpCount));
                    }
                }
            }
            finally {
                if (tmpLockTaken) {
                    System.Threading.Monitor.Exit(this);
                }
            }
        }
        
        /// <summary>
        /// Subscribes to tool-stored notifications in the same way; the lock keeps Init, Advise and
        /// the list update together for concurrent callers.
        /// </summary>
        public void add_OnToolStored(IGPToolboxEvents_OnToolStoredEventHandler A_1) {
            IGPToolboxEvents_SinkHelper tmpSinkHelper;
            int tmpCookie;
            bool tmpLockTaken = false;
            try {
                System.Threading.Monitor.Enter(this, ref tmpLockTaken);
                if ((this.m_ConnectionPoint == null)) {
                    this.Init();
                }
                tmpSinkHelper = new IGPToolboxEvents_SinkHelper();
                tmpCookie = 0;
                this.m_ConnectionPoint.Advise(tmpSinkHelper, out tmpCookie);
                tmpSinkHelper.m_dwCookie = tmpCookie;
                tmpSinkHelper.m_OnToolStoredDelegate = A_1;
                this.m_aEventSinkHelpers.Add(tmpSinkHelper);
            }
            finally {
                if (tmpLockTaken) {
                    System.Threading.Monitor.Exit(this);
                }
            }
        }
        
        /// <summary>
        /// Scans for the stored-tool delegate; unmatched calls leave both the list and the
        /// connection point unchanged.
        /// </summary>
        public void remove_OnToolStored(IGPToolboxEvents_OnToolStoredEventHandler A_1) {
            bool tmpLockTaken = false;
            try {
                System.Threading.Monitor.Enter(this, ref tmpLockTaken);
                if ((this.m_aEventSinkHelpers != null)) {
                    int tmpCount = this.m_aEventSinkHelpers.Count;
                    int i = 0;
                    if ((0 < tmpCount)) {
                        do {
                            IGPToolboxEvents_SinkHelper tmpSinkHelper = ((IGPToolboxEvents_SinkHelper)(this.m_aEventSinkHelpers[i]));
                            if (((tmpSinkHelper.m_OnToolStoredDelegate != null) 
                                        && tmpSinkHelper.m_OnToolStoredDelegate.Equals(A_1))) {
                                this.m_aEventSinkHelpers.RemoveAt(i);
                                this.m_ConnectionPoint.Unadvise(tmpSinkHelper.m_dwCookie);
                                if ((tmpCount <= 1)) {
                                    System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                    this.m_ConnectionPoint = null;
                                    this.m_aEventSinkHelpers = null;
                                }
                                break;
                            }
                            i = (i + 1);
                        }
                        while ((i < tmpCount));
                    }
                }
            }
            finally {
                if (tmpLockTaken) {
                    System.Threading.Monitor.Exit(this);
                }
            }
        }
        
        /// <summary>
        /// Subscribes to tool state changes with its own helper, cookie and list entry.
        /// </summary>
        public void add_OnToolStateChanged(IGPToolboxEvents_OnToolStateChangedEventHandler A_1) {
            IGPToolboxEvents_SinkHelper tmpSinkHelper;
            int tmpCookie;
            bool tmpLockTaken = false;
            try {
                System.Threading.Monitor.Enter(this, ref tmpLockTaken);
                if ((this.m_ConnectionPoint == null)) {
                    this.Init();
                }
                tmpSinkHelper = new IGPToolboxEvents_SinkHelper();
                tmpCookie = 0;
                this.m_ConnectionPoint.Advise(tmpSinkHelper, out tmpCookie);
                tmpSinkHelper.m_dwCookie = tmpCookie;
                tmpSinkHelper.m_OnToolStateChangedDelegate = A_1;
                this.m_aEventSinkHelpers.Add(tmpSinkHelper);
            }
            finally {
                if (tmpLockTaken) {
                    System.Threading.Monitor.Exit(this);
                }
            }
        }
        
        /// <summary>
        /// Removes one state-change subscription; when it was the only helper left, the connection
        /// point is released and set to null.
        /// </summary>
        public void remove_OnToolStateChanged(IGPToolboxEvents_OnToolStateChangedEventHandler A_1) {
            bool tmpLockTaken = false;
            try {
                System.Threading.Monitor.Enter(this, ref tmpLockTaken);
                if ((this.m_aEventSinkHelpers != null)) {
                    int tmpCount = this.m_aEventSinkHelpers.Count;
                    int i = 0;
                    if ((0 < tmpCount)) {
                        do {
                            IGPToolboxEvents_SinkHelper tmpSinkHelper = ((IGPToolboxEvents_SinkHelper)(this.m_aEventSinkHelpers[i]));
                            if (((tmpSinkHelper.m_OnToolStateChangedDelegate != null) 
                                        && tmpSinkHelper.m_OnToolStateChangedDelegate.Equals(A_1))) {
                                this.m_aEventSinkHelpers.RemoveAt(i);
                                this.m_ConnectionPoint.Unadvise(tmpSinkHelper.m_dwCookie);
                                if ((tmpCount <= 1)) {
                                    System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                    this.m_ConnectionPoint = null;
                                    this.m_aEventSinkHelpers = null;
                                }
                                break;
                            }
                            i = (i + 1);
                        }
                        while ((i < tmpCount));
                    }
                }
            }
            finally {
                if (tmpLockTaken) {
                    System.Threading.Monitor.Exit(this);
                }
            }
        }
        
        /// <summary>
        /// Casts the source to IConnectionPointContainer, so an object that does not implement it
        /// throws here. No COM connection is made until the first add. The false flag gives a short
        /// weak reference that does not track resurrection.
        /// </summary>
        public IGPToolboxEvents_EventProvider(object A_1) {
            this.m_wkConnectionPointContainer = new System.WeakReference(((System.Runtime.InteropServices.ComTypes.IConnectionPointContainer)(A_1)), false);
        }
        
        /// <summary>
        /// SuppressFinalize keeps the runtime from calling Finalize for this object.
        /// </summary>
        public void Dispose() {
            // Helpers already in the list stay advised and the connection point is not released;
            // handlers keep running until they are removed.
            System.GC.SuppressFinalize(this);
        }
    }
    /// <summary>
    /// Sink for model events: each callback forwards the process object, and for the end event also
    /// the message set, to its delegate only if that delegate was assigned.
    /// </summary>
    [System.Runtime.InteropServices.TypeLibTypeAttribute(System.Runtime.InteropServices.TypeLibTypeFlags.FHidden)]
    [System.Runtime.InteropServices.ClassInterfaceAttribute(System.Runtime.InteropServices.ClassInterfaceType.None)]
    public sealed class IMdModelEvents_SinkHelper : IMdModelEvents {
        
        /// <summary>
        /// Set only on helpers created by the begin-execution add method; remove uses a non-null
        /// value here to find them.
        /// </summary>
        public IMdModelEvents_OnBeginProcessExecutionEventHandler m_OnBeginProcessExecutionDelegate;
        
        public IMdModelEvents_OnEndProcessExecutionEventHandler m_OnEndProcessExecutionDelegate;
        
        public IMdModelEvents_OnProcessChangedEventHandler m_OnProcessChangedDelegate;
        
        /// <summary>
        /// Cookie from Advise, passed back to Unadvise when this helper's handler is removed.
        /// </summary>
        public int m_dwCookie;
        
        /// <summary>
        /// Forwards the process to the handler; helpers created for the other two model events
        /// leave this delegate null and ignore the call.
        /// </summary>
        public void OnBeginProcessExecution(IMdProcess A_1) {
            if ((this.m_OnBeginProcessExecutionDelegate != null)) {
                this.m_OnBeginProcessExecutionDelegate(A_1);
                return;
            }
            return;
        }
        
        /// <summary>
        /// Forwards both the finished process and the messages object from the source, unchanged
        /// and in order.
        /// </summary>
        public void OnEndProcessExecution(IMdProcess A_1, ESRI.ArcGIS.Geodatabase.IGPMessages A_2) {
            if ((this.m_OnEndProcessExecutionDelegate != null)) {
                this.m_OnEndProcessExecutionDelegate(A_1, A_2);
                return;
            }
            return;
        }
        
        /// <summary>
        /// Invokes the handler only on helpers subscribed to process changes.
        /// </summary>
        public void OnProcessChanged(IMdProcess A_1) {
            if ((this.m_OnProcessChangedDelegate != null)) {
                this.m_OnProcessChangedDelegate(A_1);
                return;
            }
            return;
        }

        /// <summary>
        /// Starts with every delegate null and cookie 0; the provider fills in one delegate and the
        /// real cookie right after Advise.
        /// </summary>
        internal IMdModelEvents_SinkHelper() {
            this.m_dwCookie = 0;
            this.m_OnBeginProcessExecutionDelegate = null;
            this.m_OnEndProcessExecutionDelegate = null;
            this.m_OnProcessChangedDelegate = null;
        }
    }
    
    internal sealed partial class IMdModelEvents_EventProvider : IMdModelEvents_Event, System.IDisposable {
        
        /// <summary>
        /// Weak link to the model object acting as connection-point container; it is read only when
        /// Init runs.
        /// </summary>
        private System.WeakReference m_wkConnectionPointContainer;
        
        /// <summary>
        /// Holds the model-event helpers across all three events in subscription order; null before
        /// the first add and after the last remove.
        /// </summary>
        private System.Collections.ArrayList m_aEventSinkHelpers;
        
        /// <summary>
        /// Shared by all three model events; it is released only when the combined helper count
        /// falls to zero.
        /// </summary>
        private System.Runtime.InteropServices.ComTypes.IConnectionPoint m_ConnectionPoint;

        /// <summary>
        /// Same lookup as the toolbox provider but for the model event interface id; it runs under
        /// the caller's lock and resets the helper list.
        /// </summary>
        private void Init() {
            System.Runtime.InteropServices.ComTypes.IConnectionPoint val = null;
            System.Guid tmpGuid = new System.Guid(new byte[] {
                        14, 
                        90, 
                        154, 
                        161, 
                        126, 
                        206, 
                        162, 
                        79, 
                        159, 
                        10, 
                        160, 
                        39, 
                        146, 
                        46, 
                        162, 
                        11});
            ((System.Runtime.InteropServices.ComTypes.IConnectionPointContainer)(this.m_wkConnectionPointContainer.Target)).FindConnectionPoint(ref tmpGuid, out val);
            this.m_ConnectionPoint = ((System.Runtime.InteropServices.ComTypes.IConnectionPoint)(val));
            this.m_aEventSinkHelpers = new System.Collections.ArrayList();
        }

        /// <summary>
        /// Adds a begin-execution handler, connecting first when needed; a failed Advise leaves the
        /// list unchanged.
        /// </summary>
        public void add_OnBeginProcessExecution(IMdModelEvents_OnBeginProcessExecutionEventHandler A_1) {
            IMdModelEvents_SinkHelper tmpSinkHelper;
            int tmpCookie;
            bool tmpLockTaken = false;
            try {
                System.Threading.Monitor.Enter(this, ref tmpLockTaken);
                if ((this.m_ConnectionPoint == null)) {
                    this.Init();
                }
                tmpSinkHelper = new IMdModelEvents_SinkHelper();
                tmpCookie = 0;
                this.m_ConnectionPoint.Advise(tmpSinkHelper, out tmpCookie);
                tmpSinkHelper.m_dwCookie = tmpCookie;
                // Assigned after Advise succeeds and the cookie is stored, so only helpers with a
                // valid cookie get a delegate.
                tmpSinkHelper.m_OnBeginProcessExecutionDelegate = A_1;
                this.m_aEventSinkHelpers.Add(tmpSinkHelper);
            }
            finally {
                if (tmpLockTaken) {
                    System.Threading.Monitor.Exit(this);
                }
            }
        }
        
        /// <summary>
        /// Removes the first helper whose begin-execution delegate equals A_1; helpers for the end
        /// or changed events are skipped by the null check.
        /// </summary>
        public void remove_OnBeginProcessExecution(IMdModelEvents_OnBeginProcessExecutionEventHandler A_1) {
            bool tmpLockTaken = false;
            try {
                System.Threading.Monitor.Enter(this, ref tmpLockTaken);
                if ((this.m_aEventSinkHelpers != null)) {
                    int tmpCount = this.m_aEventSinkHelpers.Count;
                    int i = 0;
                    if ((0 < tmpCount)) {
                        do {
                            IMdModelEvents_SinkHelper tmpSinkHelper = ((IMdModelEvents_SinkHelper)(this.m_aEventSinkHelpers[i]));
                            if (((tmpSinkHelper.m_OnBeginProcessExecutionDelegate != null) 
                                        && tmpSinkHelper.m_OnBeginProcessExecutionDelegate.Equals(A_1))) {
                                this.m_aEventSinkHelpers.RemoveAt(i);
                                this.m_ConnectionPoint.Unadvise(tmpSinkHelper.m_dwCookie);
                                // The pre-removal count covers all three model events, so for
                                // example with one begin handler and one changed handler the count
                                // is 2 and the connection stays open.
                                if ((tmpCount <= 1)) {
                                    System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                    this.m_ConnectionPoint = null;
                                    this.m_aEventSinkHelpers = null;
                                }
                                break;
                            }
                            i = (i + 1);
                        }
                        while ((i < tmpCount));
                    }
                }
            }
            finally {
                if (tmpLockTaken) {
                    System.Threading.Monitor.Exit(this);
                }
            }
        }
        
        /// <summary>
        /// Subscribes to end-of-execution notifications; the handler will receive the process and
        /// the messages object.
        /// </summary>
        public void add_OnEndProcessExecution(IMdModelEvents_OnEndProcessExecutionEventHandler A_1) {
            IMdModelEvents_SinkHelper tmpSinkHelper;
            int tmpCookie;
            bool tmpLockTaken = false;
            try {
                System.Threading.Monitor.Enter(this, ref tmpLockTaken);
                if ((this.m_ConnectionPoint == null)) {
                    this.Init();
                }
                tmpSinkHelper = new IMdModelEvents_SinkHelper();
                tmpCookie = 0;
                this.m_ConnectionPoint.Advise(tmpSinkHelper, out tmpCookie);
                tmpSinkHelper.m_dwCookie = tmpCookie;
                tmpSinkHelper.m_OnEndProcessExecutionDelegate = A_1;
                this.m_aEventSinkHelpers.Add(tmpSinkHelper);
            }
            finally {
                if (tmpLockTaken) {
                    System.Threading.Monitor.Exit(this);
                }
            }
        }
        
        /// <summary>
        /// Unadvises one end-execution subscription by its stored cookie; if nothing matches,
        /// nothing changes.
        /// </summary>
        public void remove_OnEndProcessExecution(IMdModelEvents_OnEndProcessExecutionEventHandler A_1) {
            bool tmpLockTaken = false;
            try {
                System.Threading.Monitor.Enter(this, ref tmpLockTaken);
                if ((this.m_aEventSinkHelpers != null)) {
                    int tmpCount = this.m_aEventSinkHelpers.Count;
                    int i = 0;
                    if ((0 < tmpCount)) {
                        do {
                            IMdModelEvents_SinkHelper tmpSinkHelper = ((IMdModelEvents_SinkHelper)(this.m_aEventSinkHelpers[i]));
                            if (((tmpSinkHelper.m_OnEndProcessExecutionDelegate != null) 
                                        && tmpSinkHelper.m_OnEndProcessExecutionDelegate.Equals(A_1))) {
                                this.m_aEventSinkHelpers.RemoveAt(i);
                                this.m_ConnectionPoint.Unadvise(tmpSinkHelper.m_dwCookie);
                                if ((tmpCount <= 1)) {
                                    System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                    this.m_ConnectionPoint = null;
                                    this.m_aEventSinkHelpers = null;
                                }
                                break;
                            }
                            i = (i + 1);
                        }
                        while ((i < tmpCount));
                    }
                }
            }
            finally {
                if (tmpLockTaken) {
                    System.Threading.Monitor.Exit(this);
                }
            }
        }
        
        /// <summary>
        /// Subscribes a process-changed handler with a new helper and connection.
        /// </summary>
        public void add_OnProcessChanged(IMdModelEvents_OnProcessChangedEventHandler A_1) {
            IMdModelEvents_SinkHelper tmpSinkHelper;
            int tmpCookie;
            bool tmpLockTaken = false;
            try {
                System.Threading.Monitor.Enter(this, ref tmpLockTaken);
                if ((this.m_ConnectionPoint == null)) {
                    this.Init();
                }
                tmpSinkHelper = new IMdModelEvents_SinkHelper();
                tmpCookie = 0;
                this.m_ConnectionPoint.Advise(tmpSinkHelper, out tmpCookie);
                tmpSinkHelper.m_dwCookie = tmpCookie;
                tmpSinkHelper.m_OnProcessChangedDelegate = A_1;
                this.m_aEventSinkHelpers.Add(tmpSinkHelper);
            }
            finally {
                if (tmpLockTaken) {
                    System.Threading.Monitor.Exit(this);
                }
            }
        }
        
        /// <summary>
        /// Removes one process-changed subscription and releases the connection point when it was
        /// the last helper in the list.
        /// </summary>
        public void remove_OnProcessChanged(IMdModelEvents_OnProcessChangedEventHandler A_1) {
            bool tmpLockTaken = false;
            try {
                System.Threading.Monitor.Enter(this, ref tmpLockTaken);
                if ((this.m_aEventSinkHelpers != null)) {
                    int tmpCount = this.m_aEventSinkHelpers.Count;
                    int i = 0;
                    if ((0 < tmpCount)) {
                        do {
                            IMdModelEvents_SinkHelper tmpSinkHelper = ((IMdModelEvents_SinkHelper)(this.m_aEventSinkHelpers[i]));
                            if (((tmpSinkHelper.m_OnProcessChangedDelegate != null) 
                                        && tmpSinkHelper.m_OnProcessChangedDelegate.Equals(A_1))) {
                                this.m_aEventSinkHelpers.RemoveAt(i);
                                this.m_ConnectionPoint.Unadvise(tmpSinkHelper.m_dwCookie);
                                if ((tmpCount <= 1)) {
                                    System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                    this.m_ConnectionPoint = null;
                                    this.m_aEventSinkHelpers = null;
                                }
                                break;
                            }
                            i = (i + 1);
                        }
                        while ((i < tmpCount));
                    }
                }
            }
            finally {
                if (tmpLockTaken) {
                    System.Threading.Monitor.Exit(this);
                }
            }
        }

        /// <summary>
        /// Requires an object implementing IConnectionPointContainer; the cast throws otherwise,
        /// and the container is kept only weakly.
        /// </summary>
        public IMdModelEvents_EventProvider(object A_1) {
            this.m_wkConnectionPointContainer = new System.WeakReference(((System.Runtime.InteropServices.ComTypes.IConnectionPointContainer)(A_1)), false);
        }

        /// <summary>
        /// SuppressFinalize keeps the runtime from calling Finalize for this object.
        /// </summary>
        public void Dispose() {
            // The connection point and any remaining helpers are left in place, so subscribed
            // handlers keep being called after this returns.
            System.GC.SuppressFinalize(this);
        }
    }
    /// <summary>
    /// Sink for the second toolbox event interface, which has a single display-name callback; the
    /// provider gives each subscribed handler its own instance.
    /// </summary>
    [System.Runtime.InteropServices.TypeLibTypeAttribute(System.Runtime.InteropServices.TypeLibTypeFlags.FHidden)]
    [System.Runtime.InteropServices.ClassInterfaceAttribute(System.Runtime.InteropServices.ClassInterfaceType.None)]
    public sealed class IGPToolboxEvents2_SinkHelper : IGPToolboxEvents2 {
        
        /// <summary>
        /// The only delegate on this helper; remove finds helpers by comparing it with the handler
        /// passed in.
        /// </summary>
        public IGPToolboxEvents2_OnToolboxDisplayNameAlteredEventHandler m_OnToolboxDisplayNameAlteredDelegate;
        
        /// <summary>
        /// Cookie from Advise, needed by Unadvise to disconnect this helper.
        /// </summary>
        public int m_dwCookie;
        
        /// <summary>
        /// Forwards both strings exactly as the source passed them; with no delegate set the call
        /// returns quietly.
        /// </summary>
        public void OnToolboxDisplayNameAltered(string A_1, string A_2) {
            if ((this.m_OnToolboxDisplayNameAlteredDelegate != null)) {
                this.m_OnToolboxDisplayNameAlteredDelegate(A_1, A_2);
                return;
            }
            return;
        }
        
        /// <summary>
        /// Internal constructor; the provider sets the cookie and delegate after creating it.
        /// </summary>
        internal IGPToolboxEvents2_SinkHelper() {
            this.m_dwCookie = 0;
            this.m_OnToolboxDisplayNameAlteredDelegate = null;
        }
    }
    
    internal sealed partial class IGPToolboxEvents2_EventProvider : IGPToolboxEvents2_Event, System.IDisposable {
        
        /// <summary>
        /// Weak reference to the container, so this provider does not extend its lifetime.
        /// </summary>
        private System.WeakReference m_wkConnectionPointContainer;
        
        /// <summary>
        /// One entry per added display-name handler, duplicates included; null when no connection
        /// is held.
        /// </summary>
        private System.Collections.ArrayList m_aEventSinkHelpers;
        
        /// <summary>
        /// Null until the first add and again after the last handler is removed.
        /// </summary>
        private System.Runtime.InteropServices.ComTypes.IConnectionPoint m_ConnectionPoint;

        /// <summary>
        /// Finds the connection point for the second toolbox interface by its interface id and
        /// starts an empty list; called only under the lock.
        /// </summary>
        private void Init() {
            System.Runtime.InteropServices.ComTypes.IConnectionPoint val = null;
            System.Guid tmpGuid = new System.Guid(new byte[] {
                        117, 
                        8, 
                        135, 
                        72, 
                        9, 
                        123, 
                        163, 
                        78, 
                        161, 
                        102, 
                        177, 
                        164, 
                        153, 
                        220, 
                        165, 
                        122});
            ((System.Runtime.InteropServices.ComTypes.IConnectionPointContainer)(this.m_wkConnectionPointContainer.Target)).FindConnectionPoint(ref tmpGuid, out val);
            this.m_ConnectionPoint = ((System.Runtime.InteropServices.ComTypes.IConnectionPoint)(val));
            this.m_aEventSinkHelpers = new System.Collections.ArrayList();
        }

        /// <summary>
        /// Each call advises a new helper, so adding one handler twice leads to two invocations per
        /// display-name event.
        /// </summary>
        public void add_OnToolboxDisplayNameAltered(IGPToolboxEvents2_OnToolboxDisplayNameAlteredEventHandler A_1) {
            IGPToolboxEvents2_SinkHelper tmpSinkHelper;
            int tmpCookie;
            bool tmpLockTaken = false;
            try {
                System.Threading.Monitor.Enter(this, ref tmpLockTaken);
                if ((this.m_ConnectionPoint == null)) {
                    this.Init();
                }
                tmpSinkHelper = new IGPToolboxEvents2_SinkHelper();
                tmpCookie = 0;
                // Advise comes before the cookie and delegate are stored and before the list entry
                // is added, so a failing Advise leaves no partial entry behind.
                this.m_ConnectionPoint.Advise(tmpSinkHelper, out tmpCookie);
                tmpSinkHelper.m_dwCookie = tmpCookie;
                tmpSinkHelper.m_OnToolboxDisplayNameAlteredDelegate = A_1;
                this.m_aEventSinkHelpers.Add(tmpSinkHelper);
            }
            finally {
                if (tmpLockTaken) {
                    System.Threading.Monitor.Exit(this);
                }
            }
        }
        
        /// <summary>
        /// Removes only the first matching helper. With a single interface, every helper carries
        /// this delegate, so the null check matters only for helpers whose handler was null when
        /// added.
        /// </summary>
        public void remove_OnToolboxDisplayNameAltered(IGPToolboxEvents2_OnToolboxDisplayNameAlteredEventHandler A_1) {
            bool tmpLockTaken = false;
            try {
                System.Threading.Monitor.Enter(this, ref tmpLockTaken);
                if ((this.m_aEventSinkHelpers != null)) {
                    int tmpCount = this.m_aEventSinkHelpers.Count;
                    int i = 0;
                    if ((0 < tmpCount)) {
                        do {
                            IGPToolboxEvents2_SinkHelper tmpSinkHelper = ((IGPToolboxEvents2_SinkHelper)(this.m_aEventSinkHelpers[i]));
                            if (((tmpSinkHelper.m_OnToolboxDisplayNameAlteredDelegate != null) 
                                        && tmpSinkHelper.m_OnToolboxDisplayNameAlteredDelegate.Equals(A_1))) {
                                this.m_aEventSinkHelpers.RemoveAt(i);
                                this.m_ConnectionPoint.Unadvise(tmpSinkHelper.m_dwCookie);
                                // With one helper left before removal, tmpCount is 1, so the
                                // connection point is released and both fields become null until
                                // the next add.
                                if ((tmpCount <= 1)) {
                                    System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                    this.m_ConnectionPoint = null;
                                    this.m_aEventSinkHelpers = null;
                                }
                                break;
                            }
                            i = (i + 1);
                        }
                        while ((i < tmpCount));
                    }
                }
            }
            finally {
                if (tmpLockTaken) {
                    System.Threading.Monitor.Exit(this);
                }
            }
        }
        
        /// <summary>
        /// Stores the container weakly after casting it; an object without
        /// IConnectionPointContainer makes this constructor throw.
        /// </summary>
        public IGPToolboxEvents2_EventProvider(object A_1) {
            this.m_wkConnectionPointContainer = new System.WeakReference(((System.Runtime.InteropServices.ComTypes.IConnectionPointContainer)(A_1)), false);
        }
        
        /// <summary>
        /// SuppressFinalize keeps the runtime from calling Finalize for this object.
        /// </summary>
        public void Dispose() {
            // Does not unadvise any helper or release the connection point; handlers stay
            // connected until they are removed one by one.
            System.GC.SuppressFinalize(this);
        }
    }
}
