namespace ESRI.ArcGIS.ReviewerEngine {
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;
    using ESRI.ArcGIS.Geodatabase;


    /// <summary>
    /// A design object that provides management options for a specified Batch Runs table.
    /// </summary>
    [Guid("22EAE4BC-5911-42DE-8151-0D6EEDF63130")]
    [TypeLibType(TypeLibTypeFlags.FCanCreate)]
    [ClassInterface(ClassInterfaceType.None)]
    [ComImport()]
    public class RevBatchRunTableClass : IRevBatchRunTable, RevBatchRunTable {
        /// <summary>
        /// Aborts current edit operation and performs a rollback of any changes that were made.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void AbortEditOperation();

        /// <summary>
        /// Deletes all Batch Runs table rows that qualify under the queryfilter constraint.
        /// </summary>
        /// <param name="ipQueryFilter">Specifies the queryfilter object needed to qualify the rows for deletion on the Batch Runs table.</param>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void DeleteQueriedRows([In, MarshalAs(UnmanagedType.Interface)] IQueryFilter ipQueryFilter);

        /// <summary>
        /// Returns the index position in the Batch Runs table on which the specified named field is found.
        /// </summary>
        /// <param name="bstrFieldName">Specifies the named field that you want to determine the index position of in the Batch Runs table.</param>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern int FindField([In, MarshalAs(UnmanagedType.BStr)] string bstrFieldName);

        /// <summary>
        /// Returns an Integer for the total number of elements that qualify within the specified queryfilter parameter.
        /// </summary>
        /// <param name="ipQueryFilter">Specifies the queryfilter object needed to qualify the rows for return count on the Batch Runs table.</param>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern int RowCount([In, MarshalAs(UnmanagedType.Interface)] IQueryFilter ipQueryFilter);

        /// <summary>
        /// Returns all the Check Runs table rows for a specified BatchRunGlobalID.
        /// </summary>
        /// <param name="bstrBatchRunGlobalID">Specifies the BatchRunGlobalID reference value on which to return all related Check Runs table rows.</param>
        /// <param name="ipQueryFilter">Specifies the queryfilter object needed to qualify the rows to return.</param>
        /// <param name="ipCheckRunTable">Specifies the specific Check Runs table where the BatchRunGlobalID is referenced on.</param>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern ISelectionSet GetRelatedCheckRunRows([In, MarshalAs(UnmanagedType.BStr)] string bstrBatchRunGlobalID, [In, MarshalAs(UnmanagedType.Interface)] IQueryFilter ipQueryFilter, [In, MarshalAs(UnmanagedType.Interface)] IRevCheckRunTable ipCheckRunTable);

        /// <summary>
        /// Returns a RowBuffer object for the specified Batch Runs table.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern IRowBuffer QueryRowBuffer();

        /// <summary>
        /// Creates a new row in the Batch Runs table from the input RowBuffer.
        /// </summary>
        /// <param name="ipRowBuffer">Specifies the input IRowBuffer that you want to insert in to the Batch Runs table (see IRevBatchRunTable::QueryRowBuffer).</param>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string InsertRow([In, MarshalAs(UnmanagedType.Interface)] IRowBuffer ipRowBuffer);

        /// <summary>
        /// Triggers a refresh event on the Batch Runs table.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void RefreshGUI();

        /// <summary>
        /// Starts an edit operation on the Batch Runs table if it is not already in an edit operation.
        /// </summary>
        /// <param name="vblnWithUndoRedo">Specifies if an undo or redo undo is supported on the Batch Runs table.</param>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void StartEditing([In] bool vblnWithUndoRedo);

        /// <summary>
        /// Returns a new selection set.
        /// </summary>
        /// <param name="ipQueryFilter">Specifies the queryfilter object needed to qualify the rows to select from the Batch Runs table.</param>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern ISelectionSet Select([In, MarshalAs(UnmanagedType.Interface)] IQueryFilter ipQueryFilter);

        /// <summary>
        /// Creates a new result batch rows cursor.
        /// </summary>
        /// <param name="ipQueryFilter">Specifies the queryfilter object needed to qualify the rows to search from the Batch Runs table.</param>
        /// <param name="vblnRecycling">Specifies the search cursor will run in recycle mode.  If set to True, SearchCursor::NextRow method returns the same row object so it becomes invalid when the cursor is advanced.</param>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern ICursor Search([In, MarshalAs(UnmanagedType.Interface)] IQueryFilter ipQueryFilter, [In] bool vblnRecycling);

        /// <summary>
        /// Stops the current edit operation on the Batch Runs table.
        /// </summary>
        /// <param name="vblnSaveEdits">Specifies to save or cancel edits made on the Batch Runs table.</param>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void StopEditing([In] bool vblnSaveEdits);

        /// <summary>
        /// Updates all the Batch Runs table rows that qualify within the specified queryfilter with the specified RowBuffer.
        /// </summary>
        /// <param name="ipQueryFilter">Specifies the queryfilter object needed to qualify the rows for updating on the Batch Runs table.</param>
        /// <param name="ipRowBuffer">An updated row value buffer that contains values that will be inserted into the Batch Runs table.</param>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void UpdateQueriedRows([In, MarshalAs(UnmanagedType.Interface)] IQueryFilter ipQueryFilter, [In, MarshalAs(UnmanagedType.Interface)] IRowBuffer ipRowBuffer);

        /// <summary>
        /// Undoes the last operation that was performed on the Batch Runs table.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void UndoLastOperation();

        /// <summary>
        /// Redoes the last operation that was performed on the Batch Runs table.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void RedoLastOperation();

        /// <summary>
        /// Starts an edit operation on the Batch Runs table only if an edit operation on the table has not been started.  If an edit operation has already been started, a new undo operation queue will start.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void StartEditOperation();

        /// <summary>
        /// Stops the current edit operation only if an edit session has started on the Batch Runs table.  When an edit operation on the table is stopped, a new set of undo and redo vehicles are enabled again.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void StopEditOperation();
    }
}
