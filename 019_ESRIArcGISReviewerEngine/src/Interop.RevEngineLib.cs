#pragma warning disable 1591

namespace ESRI.ArcGIS.ReviewerEngine {
    using System.Runtime.InteropServices;
    
    
    /// <summary>
    /// ClassInterfaceType.None means COM gets no generated class interface and sees only the
    /// implemented event interface, and FHidden marks the type as hidden in the type library.
    /// </summary>
    [ClassInterface(ClassInterfaceType.None)]
    [TypeLibType(TypeLibTypeFlags.FHidden)]
    public sealed class IRevSelectionSetEvents_SinkHelper : IRevSelectionSetEvents {
        /// <summary>
        /// Null until code outside the class assigns it. If it holds a multicast delegate, every
        /// combined handler runs in order, and an exception from any of them reaches whoever called
        /// SelectionChanged.
        /// </summary>
        public IRevSelectionSetEvents_SelectionChangedEventHandler m_SelectionChangedDelegate;

        /// <summary>
        /// A public int that the helper only ever sets to 0 itself; code that creates the helper
        /// may store a value here.
        /// </summary>
        public int m_dwCookie;

        /// <summary>
        /// Both arguments go straight to the delegate without any check or copy, so a null A_2
        /// reaches the handler as null.
        /// </summary>
        public void SelectionChanged(reviewerTableSelection A_1, ESRI.ArcGIS.Geodatabase.IFIDSet A_2) {
            if ((m_SelectionChangedDelegate != null)) {
                m_SelectionChangedDelegate(A_1, A_2);
                return;
            }
        }
        
        /// <summary>
        /// Internal, so only code in this assembly can create a sink. A new sink forwards nothing
        /// until a delegate is assigned.
        /// </summary>
        internal IRevSelectionSetEvents_SinkHelper() {
            m_dwCookie = 0;
            m_SelectionChangedDelegate = null;
        }
    }
    
    [ClassInterface(ClassInterfaceType.None)]
    [TypeLibType(TypeLibTypeFlags.FHidden)]
    public sealed class _IRevTableEvents_SinkHelper : _IRevTableEvents {
        /// <summary>
        /// These four fields use the handler types with the _2 suffix, while
        /// _IRevTableEvents2_SinkHelper uses the unsuffixed types for the same four events.
        /// </summary>
        public _IRevTableEvents_InitTableEventHandler_2 m_InitTableDelegate;

        public _IRevTableEvents_OnRowAddEventHandler_2 m_OnRowAddDelegate;

        public _IRevTableEvents_OnRowDeleteEventHandler_2 m_OnRowDeleteDelegate;

        public _IRevTableEvents_OnRowUpdateEventHandler_2 m_OnRowUpdateDelegate;

        /// <summary>
        /// Like the other helpers, this class sets this int only to 0 and never reads it.
        /// </summary>
        public int m_dwCookie;

        public void InitTable(ESRI.ArcGIS.Geodatabase.ITable A_1) {
            if ((m_InitTableDelegate != null)) {
                m_InitTableDelegate(A_1);
                return;
            }
        }

        /// <summary>
        /// The int A_2 goes to the handler unchanged; this class gives it no meaning.
        /// </summary>
        public void OnRowAdd(ESRI.ArcGIS.Geodatabase.IRowBuffer A_1, int A_2) {
            if ((m_OnRowAddDelegate != null)) {
                m_OnRowAddDelegate(A_1, A_2);
                return;
            }
        }

        public void OnRowDelete(ESRI.ArcGIS.Geodatabase.IFIDSet A_1) {
            if ((m_OnRowDeleteDelegate != null)) {
                m_OnRowDeleteDelegate(A_1);
                return;
            }
        }

        /// <summary>
        /// The row buffer, FID set and string array are forwarded as one call, so a single handler
        /// receives all three together.
        /// </summary>
        public void OnRowUpdate(ESRI.ArcGIS.Geodatabase.IRowBuffer A_1, ESRI.ArcGIS.Geodatabase.IFIDSet A_2, ESRI.ArcGIS.esriSystem.IStringArray A_3) {
            if ((m_OnRowUpdateDelegate != null)) {
                m_OnRowUpdateDelegate(A_1, A_2, A_3);
                return;
            }
        }
        
        /// <summary>
        /// Clears all four delegates and the cookie, so every callback is a no-op until a field is
        /// set.
        /// </summary>
        internal _IRevTableEvents_SinkHelper() {
            m_dwCookie = 0;
            m_InitTableDelegate = null;
            m_OnRowAddDelegate = null;
            m_OnRowDeleteDelegate = null;
            m_OnRowUpdateDelegate = null;
        }
    }
    
    [ClassInterface(ClassInterfaceType.None)]
    [TypeLibType(TypeLibTypeFlags.FHidden)]
    public sealed class _IRevTableEvents2_SinkHelper : _IRevTableEvents2 {
        public _IRevTableEvents_InitTableEventHandler m_InitTableDelegate;

        public _IRevTableEvents_OnRowAddEventHandler m_OnRowAddDelegate;

        public _IRevTableEvents_OnRowDeleteEventHandler m_OnRowDeleteDelegate;

        public _IRevTableEvents_OnRowUpdateEventHandler m_OnRowUpdateDelegate;

        /// <summary>
        /// The five edit-operation callbacks take no arguments, so they only tell the handler that
        /// the step happened; each has its own delegate field.
        /// </summary>
        public _IRevTableEvents2_OnBeforeStartEditOperationEventHandler m_OnBeforeStartEditOperationDelegate;

        public _IRevTableEvents2_OnAfterStartEditOperationEventHandler m_OnAfterStartEditOperationDelegate;

        public _IRevTableEvents2_OnBeforeStopEditOperationEventHandler m_OnBeforeStopEditOperationDelegate;

        public _IRevTableEvents2_OnAfterStopEditOperationEventHandler m_OnAfterStopEditOperationDelegate;

        public _IRevTableEvents2_OnAbortEditOperationEventHandler m_OnAbortEditOperationDelegate;

        public _IRevTableEvents2_OnBeforeFieldUpdateEventHandler m_OnBeforeFieldUpdateDelegate;

        public _IRevTableEvents2_OnAfterFieldUpdateEventHandler m_OnAfterFieldUpdateDelegate;

        public int m_dwCookie;

        public void InitTable(ESRI.ArcGIS.Geodatabase.ITable A_1) {
            if ((m_InitTableDelegate != null)) {
                m_InitTableDelegate(A_1);
                return;
            }
        }

        public void OnRowAdd(ESRI.ArcGIS.Geodatabase.IRowBuffer A_1, int A_2) {
            if ((m_OnRowAddDelegate != null)) {
                m_OnRowAddDelegate(A_1, A_2);
                return;
            }
        }

        public void OnRowDelete(ESRI.ArcGIS.Geodatabase.IFIDSet A_1) {
            if ((m_OnRowDeleteDelegate != null)) {
                m_OnRowDeleteDelegate(A_1);
                return;
            }
        }

        public void OnRowUpdate(ESRI.ArcGIS.Geodatabase.IRowBuffer A_1, ESRI.ArcGIS.Geodatabase.IFIDSet A_2, ESRI.ArcGIS.esriSystem.IStringArray A_3) {
            if ((m_OnRowUpdateDelegate != null)) {
                m_OnRowUpdateDelegate(A_1, A_2, A_3);
                return;
            }
        }

        public void OnBeforeStartEditOperation() {
            if ((m_OnBeforeStartEditOperationDelegate != null)) {
                m_OnBeforeStartEditOperationDelegate();
                return;
            }
        }

        public void OnAfterStartEditOperation() {
            if ((m_OnAfterStartEditOperationDelegate != null)) {
                m_OnAfterStartEditOperationDelegate();
                return;
            }
        }

        public void OnBeforeStopEditOperation() {
            if ((m_OnBeforeStopEditOperationDelegate != null)) {
                m_OnBeforeStopEditOperationDelegate();
                return;
            }
        }

        public void OnAfterStopEditOperation() {
            if ((m_OnAfterStopEditOperationDelegate != null)) {
                m_OnAfterStopEditOperationDelegate();
                return;
            }
        }

        public void OnAbortEditOperation() {
            if ((m_OnAbortEditOperationDelegate != null)) {
                m_OnAbortEditOperationDelegate();
                return;
            }
        }

        /// <summary>
        /// The before and after field-update callbacks carry the same three arguments, but each
        /// uses its own delegate type and field, so setting one does not set the other.
        /// </summary>
        public void OnBeforeFieldUpdate(revTables A_1, revTableFieldUpdateType A_2, ESRI.ArcGIS.Geodatabase.IField A_3) {
            if ((m_OnBeforeFieldUpdateDelegate != null)) {
                m_OnBeforeFieldUpdateDelegate(A_1, A_2, A_3);
                return;
            }
        }

        public void OnAfterFieldUpdate(revTables A_1, revTableFieldUpdateType A_2, ESRI.ArcGIS.Geodatabase.IField A_3) {
            if ((m_OnAfterFieldUpdateDelegate != null)) {
                m_OnAfterFieldUpdateDelegate(A_1, A_2, A_3);
                return;
            }
        }
        
        /// <summary>
        /// Sets all eleven delegates to null and the cookie to 0.
        /// </summary>
        internal _IRevTableEvents2_SinkHelper() {
            m_dwCookie = 0;
            m_InitTableDelegate = null;
            m_OnRowAddDelegate = null;
            m_OnRowDeleteDelegate = null;
            m_OnRowUpdateDelegate = null;
            m_OnBeforeStartEditOperationDelegate = null;
            m_OnAfterStartEditOperationDelegate = null;
            m_OnBeforeStopEditOperationDelegate = null;
            m_OnAfterStopEditOperationDelegate = null;
            m_OnAbortEditOperationDelegate = null;
            m_OnBeforeFieldUpdateDelegate = null;
            m_OnAfterFieldUpdateDelegate = null;
        }
    }
}
#pragma warning restore 1591
