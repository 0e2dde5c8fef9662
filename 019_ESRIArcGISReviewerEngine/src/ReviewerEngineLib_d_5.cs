/*
 * Delegate types matching the callbacks of _IRevTableEvents2 and _IRevTableEvents, one per event
 * method, each hidden from COM with ComVisible(false). The parameter lists copy the interface
 * methods, including their MarshalAs attributes, so a handler receives the same ITable,
 * IRowBuffer, IFIDSet, IStringArray and IField arguments.
 */
namespace ESRI.ArcGIS.ReviewerEngine
{
    using System.Runtime.InteropServices;
    using ESRI.ArcGIS.esriSystem;
    using ESRI.ArcGIS.Geodatabase;

    [ComVisible(false)]
    public delegate void _IRevTableEvents2_OnAbortEditOperationEventHandler();

    /// <summary>
    /// The field-update delegates take revTables and revTableFieldUpdateType enum values, passed by
    /// value, ahead of the IField argument.
    /// </summary>
    [ComVisible(false)]
    public delegate void _IRevTableEvents2_OnAfterFieldUpdateEventHandler(revTables eRevTable, revTableFieldUpdateType revTableFUType, [MarshalAs(UnmanagedType.Interface)] IField ipFieldUpdated);

    [ComVisible(false)]
    public delegate void _IRevTableEvents2_OnAfterStartEditOperationEventHandler();

    [ComVisible(false)]
    public delegate void _IRevTableEvents2_OnAfterStopEditOperationEventHandler();

    [ComVisible(false)]
    public delegate void _IRevTableEvents2_OnBeforeFieldUpdateEventHandler(revTables eRevTable, revTableFieldUpdateType revTableFUType, [MarshalAs(UnmanagedType.Interface)] IField ipFieldToBeUpdated);

    [ComVisible(false)]
    public delegate void _IRevTableEvents2_OnBeforeStartEditOperationEventHandler();

    [ComVisible(false)]
    public delegate void _IRevTableEvents2_OnBeforeStopEditOperationEventHandler();

    [ComVisible(false)]
    public delegate void _IRevTableEvents_InitTableEventHandler([In] [MarshalAs(UnmanagedType.Interface)] ITable ipTable);

    /// <summary>
    /// The _2 delegates have the same signatures as their unsuffixed twins but are distinct types.
    /// A method group converts to either, yet an instance of one cannot be assigned to a variable
    /// of the other without wrapping it.
    /// </summary>
    [ComVisible(false)]
    public delegate void _IRevTableEvents_InitTableEventHandler_2([In] [MarshalAs(UnmanagedType.Interface)] ITable ipTable);

    [ComVisible(false)]
    public delegate void _IRevTableEvents_OnRowAddEventHandler([MarshalAs(UnmanagedType.Interface)] IRowBuffer ipRowBuffer, int OID);

    [ComVisible(false)]
    public delegate void _IRevTableEvents_OnRowAddEventHandler_2([MarshalAs(UnmanagedType.Interface)] IRowBuffer ipRowBuffer, int OID);

    [ComVisible(false)]
    public delegate void _IRevTableEvents_OnRowDeleteEventHandler([MarshalAs(UnmanagedType.Interface)] IFIDSet ipDeletedOIDs);

    [ComVisible(false)]
    public delegate void _IRevTableEvents_OnRowDeleteEventHandler_2([MarshalAs(UnmanagedType.Interface)] IFIDSet ipDeletedOIDs);

    [ComVisible(false)]
    public delegate void _IRevTableEvents_OnRowUpdateEventHandler([MarshalAs(UnmanagedType.Interface)] IRowBuffer ipRowBuffer, [MarshalAs(UnmanagedType.Interface)] IFIDSet ipUpdatedOIDs, [MarshalAs(UnmanagedType.Interface)] IStringArray ipUpdatedFields);
}
