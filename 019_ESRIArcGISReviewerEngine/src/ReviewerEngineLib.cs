/*
 * Declares, for .NET code, the Reviewer engine's COM event and table-access interfaces, so managed
 * code can implement or call the row, session and edit-operation callbacks of native components.
 * Every interface is a ComImport declaration, so the runtime routes each call through the native
 * vtable, and method order, signatures and GUIDs must match the type library exactly. The three
 * table-event interfaces share InitTable, OnRowAdd, OnRowDelete and OnRowUpdate but identify rows
 * differently: by a global ID string, an integer OID, or an IFIDSet. _IRevTableEvents2 extends
 * _IRevTableEvents with edit-operation and field-update callbacks.
 */
namespace ESRI.ArcGIS.ReviewerEngine
{
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;
    using ESRI.ArcGIS.esriSystem;
    using ESRI.ArcGIS.Geodatabase;

    /// <summary>
    /// InterfaceIsIUnknown makes this a vtable-only interface rather than a dispatch one, so calls
    /// bind by slot position, and reordering these methods would call the wrong native entry.
    /// </summary>
    [TypeLibType(TypeLibTypeFlags.FNonExtensible | TypeLibTypeFlags.FOleAutomation)]
    [ComImport()]
    [InterfaceType(ComInterfaceType.InterfaceIsIUnknown)]
    [Guid("FED0E40C-BE15-4293-932B-FF53A88B0B33")]
    public interface _IRevBatchRunTableEvents
    {
        [MethodImpl(MethodImplOptions.InternalCall)]
        void InitTable([In] [MarshalAs(UnmanagedType.Interface)] ITable ipTable);
        [MethodImpl(MethodImplOptions.InternalCall)]
        void OnRowAdd([MarshalAs(UnmanagedType.Interface)] IRowBuffer ipRowBuffer, [MarshalAs(UnmanagedType.BStr)] string bstrGlobalID);
        [MethodImpl(MethodImplOptions.InternalCall)]
        void OnRowDelete([MarshalAs(UnmanagedType.BStr)] string bstrSQL);
        [MethodImpl(MethodImplOptions.InternalCall)]
        void OnRowUpdate([MarshalAs(UnmanagedType.BStr)] string bstrSQL, [MarshalAs(UnmanagedType.Interface)] IRowBuffer ipRowBuffer);
    }


    [InterfaceType(ComInterfaceType.InterfaceIsIUnknown)]
    [TypeLibType(TypeLibTypeFlags.FNonExtensible | TypeLibTypeFlags.FOleAutomation)]
    [ComImport()]
    [Guid("401829F4-E3DD-430F-BC57-2AE2F3110350")]
    public interface _IRevCheckRunTableEvents
    {
        [MethodImpl(MethodImplOptions.InternalCall)]
        void InitTable([In] [MarshalAs(UnmanagedType.Interface)] ITable ipTable);
        [MethodImpl(MethodImplOptions.InternalCall)]
        void OnRowAdd([MarshalAs(UnmanagedType.Interface)] IRowBuffer ipRowBuffer, int lngOID);
        [MethodImpl(MethodImplOptions.InternalCall)]
        void OnRowDelete([MarshalAs(UnmanagedType.BStr)] string bstrSQL);
        [MethodImpl(MethodImplOptions.InternalCall)]
        void OnRowUpdate([MarshalAs(UnmanagedType.BStr)] string bstrSQL, [MarshalAs(UnmanagedType.Interface)] IRowBuffer ipRowBuffer);
    }

    [TypeLibType(TypeLibTypeFlags.FNonExtensible | TypeLibTypeFlags.FOleAutomation)]
    [ComImport()]
    [Guid("AA887C9A-7700-41B1-8354-CA5995FDCD05")]
    [InterfaceType(ComInterfaceType.InterfaceIsIUnknown)]
    public interface _IRevEngineExtensionEvents
    {
        [MethodImpl(MethodImplOptions.InternalCall)]
        void OnStartSession([MarshalAs(UnmanagedType.Interface)] IRevSession ipRevSession);
        [MethodImpl(MethodImplOptions.InternalCall)]
        void OnStopSession();
    }

    [TypeLibType(TypeLibTypeFlags.FNonExtensible | TypeLibTypeFlags.FOleAutomation)]
    [ComImport()]
    [Guid("C534FEE5-55C2-436C-B5BB-6A3A1F7DE388")]
    [InterfaceType(ComInterfaceType.InterfaceIsIUnknown)]
    public interface _IRevTableAccessTable
    {
        /// <summary>
        /// Returns the table as a COM interface pointer, marshalled as an ITable.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        ITable getITable();
    }

    [TypeLibType(TypeLibTypeFlags.FNonExtensible | TypeLibTypeFlags.FOleAutomation)]
    [ComImport()]
    [InterfaceType(ComInterfaceType.InterfaceIsIUnknown)]
    [Guid("D9C3A9D6-8882-4A5A-9579-68404629706D")]
    public interface _IRevTableEvents
    {
        [MethodImpl(MethodImplOptions.InternalCall)]
        void InitTable([In] [MarshalAs(UnmanagedType.Interface)] ITable ipTable);
        [MethodImpl(MethodImplOptions.InternalCall)]
        void OnRowAdd([MarshalAs(UnmanagedType.Interface)] IRowBuffer ipRowBuffer, int OID);
        [MethodImpl(MethodImplOptions.InternalCall)]
        void OnRowDelete([MarshalAs(UnmanagedType.Interface)] IFIDSet ipDeletedOIDs);
        /// <summary>
        /// A single call carries one row buffer, the set of changed OIDs and an IStringArray of the
        /// updated field names.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        void OnRowUpdate([MarshalAs(UnmanagedType.Interface)] IRowBuffer ipRowBuffer, [MarshalAs(UnmanagedType.Interface)] IFIDSet ipUpdatedOIDs, [MarshalAs(UnmanagedType.Interface)] IStringArray ipUpdatedFields);
    }

    [Guid("35383D3B-7CF4-4CE7-8C9C-F8450A4A07CF")]
    [TypeLibType(TypeLibTypeFlags.FNonExtensible | TypeLibTypeFlags.FOleAutomation)]
    [ComImport()]
    [InterfaceType(ComInterfaceType.InterfaceIsIUnknown)]
    public interface _IRevTableEvents2 : _IRevTableEvents
    {
        [MethodImpl(MethodImplOptions.InternalCall)]
        new void InitTable([In] [MarshalAs(UnmanagedType.Interface)] ITable ipTable);
        [MethodImpl(MethodImplOptions.InternalCall)]
        new void OnRowAdd([MarshalAs(UnmanagedType.Interface)] IRowBuffer ipRowBuffer, int OID);
        [MethodImpl(MethodImplOptions.InternalCall)]
        new void OnRowDelete([MarshalAs(UnmanagedType.Interface)] IFIDSet ipDeletedOIDs);
        [MethodImpl(MethodImplOptions.InternalCall)]
        new void OnRowUpdate([MarshalAs(UnmanagedType.Interface)] IRowBuffer ipRowBuffer, [MarshalAs(UnmanagedType.Interface)] IFIDSet ipUpdatedOIDs, [MarshalAs(UnmanagedType.Interface)] IStringArray ipUpdatedFields);
        [MethodImpl(MethodImplOptions.InternalCall)]
        void OnBeforeStartEditOperation();
        [MethodImpl(MethodImplOptions.InternalCall)]
        void OnAfterStartEditOperation();
        [MethodImpl(MethodImplOptions.InternalCall)]
        void OnBeforeStopEditOperation();
        [MethodImpl(MethodImplOptions.InternalCall)]
        void OnAfterStopEditOperation();
        [MethodImpl(MethodImplOptions.InternalCall)]
        void OnAbortEditOperation();
        /// <summary>
        /// The field-update callbacks identify the table by a revTables value and the kind of
        /// change by a revTableFieldUpdateType, both passed by value before the IField.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        void OnBeforeFieldUpdate(revTables eRevTable, revTableFieldUpdateType revTableFUType, [MarshalAs(UnmanagedType.Interface)] IField ipFieldToBeUpdated);
        [MethodImpl(MethodImplOptions.InternalCall)]
        void OnAfterFieldUpdate(revTables eRevTable, revTableFieldUpdateType revTableFUType, [MarshalAs(UnmanagedType.Interface)] IField ipFieldUpdated);
    }
}
