/*
 * Declares managed bindings for COM interfaces of the Reviewer engine, so .NET code can call
 * objects that administer Reviewer tables, hold batch jobs of checks, read batch job files, record
 * batch runs and collect CNT helpers. Each interface is tied to its native counterpart by its
 * Guid. Its members are called through IUnknown vtable slots in the order they are declared. Every
 * IRevAdminTableManager method takes the target workspace on each call. Strings cross as BSTRs and
 * object references as COM interface pointers, and no member uses PreserveSig, so a failing
 * HRESULT surfaces as a COMException rather than as a return code.
 */
namespace ESRI.ArcGIS.ReviewerEngine
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    /// <summary>
    /// Casting a COM object to this type performs QueryInterface for the Guid above. Because the
    /// interface is IUnknown-based, each call maps to a vtable slot by declaration position, so
    /// reordering, inserting or removing members here would send calls to the wrong native method.
    /// </summary>
    [ComImport, Guid("20CDC567-6F60-47C7-AD13-31D6198808DF"), InterfaceType(ComInterfaceType.InterfaceIsIUnknown), TypeLibType(TypeLibTypeFlags.FOleAutomation | TypeLibTypeFlags.FNonExtensible)]
    public interface IRevAdminTableManager
    {
        /// <summary>
        /// Without PreserveSig, the declared bool is the native retval. System.Boolean marshals as
        /// VARIANT_BOOL by default in COM interop.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        bool WorkspaceContainsAdminTables([In, MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.Geodatabase.IWorkspace Workspace);
        /// <summary>
        /// The keyword and version strings are marshaled as BSTRs. The two trailing interface
        /// parameters lack [In], but interface references default to in-direction marshaling, so
        /// they are passed like the other inputs.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        void InitializeAdminTableWorkspace([In, MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.Geodatabase.IWorkspace Workspace, [In, MarshalAs(UnmanagedType.BStr)] string bstrConfigKeywordName, [In, MarshalAs(UnmanagedType.BStr)] string bstrRevWkspVersion, [MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.Geodatabase.IGPMessages ipGPMessages, [MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.esriSystem.ITrackCancel ipTrackCancel);
        /// <summary>
        /// This method and GetAllUserDefinedFields share the same signature and return type, so
        /// which fields each enumerator yields depends only on the native implementation.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        IRevCustomFieldEnum GetCurrentUserDefinedFields([In, MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.Geodatabase.IWorkspace Workspace);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        IRevCustomFieldEnum GetAllUserDefinedFields([In, MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.Geodatabase.IWorkspace Workspace);
        /// <summary>
        /// One call yields two string arrays: the return value, and IDStringArray through the out
        /// parameter. The native side assigns the out parameter, so the caller's variable need not
        /// be initialized.
        /// </summary>
        [return: MarshalAs(UnmanagedType.Interface)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        ESRI.ArcGIS.esriSystem.IStringArray GetAllTableGUIProperties([In, MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.Geodatabase.IWorkspace Workspace, [MarshalAs(UnmanagedType.Interface)] out ESRI.ArcGIS.esriSystem.IStringArray IDStringArray);
        /// <summary>
        /// The table properties are addressed by an int ID here and in RemoveTableGUIProperties and
        /// ModifyTableGUIProperties.
        /// </summary>
        [return: MarshalAs(UnmanagedType.Interface)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        ESRI.ArcGIS.esriSystem.IPropertySet GetTableGUIProperties([In, MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.Geodatabase.IWorkspace Workspace, [In] int ID);
        /// <summary>
        /// The int result is the native retval. Name crosses as a BSTR, and the property set as an
        /// interface pointer.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        int AddNewTableGUIProperties([In, MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.Geodatabase.IWorkspace Workspace, [In, MarshalAs(UnmanagedType.BStr)] string Name, [In, MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.esriSystem.IPropertySet Properties);
        [MethodImpl(MethodImplOptions.InternalCall)]
        void AddUserDefinedFields([In, MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.Geodatabase.IWorkspace Workspace, [In, MarshalAs(UnmanagedType.Interface)] IRevCustomFieldEnum RevCustomFieldEnum);
        [MethodImpl(MethodImplOptions.InternalCall)]
        void RemoveTableGUIProperties([In, MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.Geodatabase.IWorkspace Workspace, [In] int ID);
        /// <summary>
        /// Custom fields are removed by name through a string array, the same form
        /// ChangeUserDefinedFieldStatus takes.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        void RemoveUserDefinedFields([In, MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.Geodatabase.IWorkspace Workspace, [In, MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.esriSystem.IStringArray CustomFieldNames);
        [MethodImpl(MethodImplOptions.InternalCall)]
        void ModifyTableGUIProperties([In, MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.Geodatabase.IWorkspace Workspace, [In, MarshalAs(UnmanagedType.BStr)] string Name, [In] int ID, [In, MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.esriSystem.IPropertySet PropertySet);
        /// <summary>
        /// SetToActive marshals as VARIANT_BOOL and applies to every name in the passed array in
        /// one call.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        void ChangeUserDefinedFieldStatus([In, MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.Geodatabase.IWorkspace Workspace, [In, MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.esriSystem.IStringArray CustomFieldNames, [In] bool SetToActive);
        /// <summary>
        /// This is the batch form of AddDescriptionString: it takes a string array and returns a
        /// long array instead of one string and one int. The description type enum is passed by
        /// value as its underlying integer.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        ESRI.ArcGIS.esriSystem.ILongArray AddDescriptionStrings([In, MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.Geodatabase.IWorkspace ipWorkspace, [In] ESRI.ArcGIS.ReviewerEngine.reviewerDescriptionType eDescriptionType, [In, MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.esriSystem.IStringArray ipStrings);
        [MethodImpl(MethodImplOptions.InternalCall)]
        int AddDescriptionString([In, MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.Geodatabase.IWorkspace ipWorkspace, [In] ESRI.ArcGIS.ReviewerEngine.reviewerDescriptionType eDescriptionType, [In, MarshalAs(UnmanagedType.BStr)] string bstrDescriptionString);
        [return: MarshalAs(UnmanagedType.Interface)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        ESRI.ArcGIS.esriSystem.IStringArray GetDescriptionStrings([In, MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.Geodatabase.IWorkspace ipWorkspace, [In] ESRI.ArcGIS.ReviewerEngine.reviewerDescriptionType eDescriptionType);
        /// <summary>
        /// The signature is the reverse of GetDescriptionCode: an int code goes in and a BSTR comes
        /// back.
        /// </summary>
        [return: MarshalAs(UnmanagedType.BStr)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        string GetDescriptionString([In, MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.Geodatabase.IWorkspace ipWorkspace, [In] ESRI.ArcGIS.ReviewerEngine.reviewerDescriptionType eDescriptionType, [In] int lngDescriptionCode);
        /// <summary>
        /// Returns codes and strings for one description type together in a property set, instead
        /// of the separate arrays from GetDescriptionStrings.
        /// </summary>
        [return: MarshalAs(UnmanagedType.Interface)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        ESRI.ArcGIS.esriSystem.IPropertySet GetDescriptionCodesAndStrings([In, MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.Geodatabase.IWorkspace ipWorkspace, [In] ESRI.ArcGIS.ReviewerEngine.reviewerDescriptionType eDescriptionType);
        /// <summary>
        /// The plural form takes a string array, and RemoveDescriptionString takes a single BSTR.
        /// Both select by text and not by code.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        void RemoveDescriptionStrings([In, MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.Geodatabase.IWorkspace ipWorkspace, [In] ESRI.ArcGIS.ReviewerEngine.reviewerDescriptionType eDescriptionType, [In, MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.esriSystem.IStringArray ipStringArray);
        [MethodImpl(MethodImplOptions.InternalCall)]
        void RemoveDescriptionString([In, MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.Geodatabase.IWorkspace ipWorkspace, [In] ESRI.ArcGIS.ReviewerEngine.reviewerDescriptionType eDescriptionType, [In, MarshalAs(UnmanagedType.BStr)] string bstrDescriptionString);
        /// <summary>
        /// Updates by int code rather than by the old text.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        void UpdateDescriptionString([In, MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.Geodatabase.IWorkspace ipWorkspace, [In] ESRI.ArcGIS.ReviewerEngine.reviewerDescriptionType eDescriptionType, [In] int lngDescriptionCode, [In, MarshalAs(UnmanagedType.BStr)] string bstrNewDescriptionString);
        [MethodImpl(MethodImplOptions.InternalCall)]
        int GetDescriptionCode([In, MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.Geodatabase.IWorkspace ipWorkspace, [In] ESRI.ArcGIS.ReviewerEngine.reviewerDescriptionType eDescriptionType, [In, MarshalAs(UnmanagedType.BStr)] string bstrDescription);
    }

    /// <summary>
    /// Checks are added under a group name and can be read back as an ISet or, through
    /// GetOrderedCheckGroup, as an IArray. Group names come out through the out enumerator of
    /// Groups.
    /// </summary>
    [ComImport, Guid("7F881AEC-9CD9-4524-8D0A-17C8E9DA0C47"), InterfaceType(ComInterfaceType.InterfaceIsIUnknown), TypeLibType(TypeLibTypeFlags.FOleAutomation | TypeLibTypeFlags.FNonExtensible)]
    public interface IRevBatchJob
    {
        [MethodImpl(MethodImplOptions.InternalCall)]
        void Add([In, MarshalAs(UnmanagedType.BStr)] string sGroupName, [In, MarshalAs(UnmanagedType.Interface)] IRevCheck iprevCheck);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        ESRI.ArcGIS.esriSystem.ISet GetCheckGroup([In, MarshalAs(UnmanagedType.BStr)] string sGroupName);
        /// <summary>
        /// The enumerator is returned through an out parameter, not as the method result.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        void Groups([MarshalAs(UnmanagedType.Interface)] out ESRI.ArcGIS.esriSystem.IEnumBSTR pipGroupNames);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        ESRI.ArcGIS.esriSystem.IArray GetOrderedCheckGroup([In, MarshalAs(UnmanagedType.BStr)] string sGroupName);
        /// <summary>
        /// The Count getter takes the vtable slot after GetOrderedCheckGroup and before
        /// get_RevCheck. Count and get_RevCheck lack MethodImpl, but as members of a ComImport
        /// interface they still dispatch through the COM vtable.
        /// </summary>
        int Count { get; }
        /// <summary>
        /// Declared as a plain method with an explicit get_ name rather than as a C# indexer, so
        /// callers invoke it as get_RevCheck(i).
        /// </summary>
        [return: MarshalAs(UnmanagedType.Interface)]
        IRevCheck get_RevCheck([In] int Index);
    }

    /// <summary>
    /// Loads a batch job from a file path passed as a BSTR. The other members answer queries that
    /// take a string, an enum or no argument.
    /// </summary>
    [ComImport, Guid("321C4ED5-3E47-454B-B004-8196ACB53534"), InterfaceType(ComInterfaceType.InterfaceIsIUnknown), TypeLibType(TypeLibTypeFlags.FOleAutomation | TypeLibTypeFlags.FNonExtensible)]
    public interface IRevBatchJobXML
    {
        [MethodImpl(MethodImplOptions.InternalCall)]
        void InitializeFromFile([In, MarshalAs(UnmanagedType.BStr)] string bstrBatchJobFile);
        [MethodImpl(MethodImplOptions.InternalCall)]
        bool ContainsCheckGUID([In, MarshalAs(UnmanagedType.BStr)] string bstrCheckGUID);
        /// <summary>
        /// The workspace type enum crosses by value as its underlying integer.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        bool ContainsWorkspace([In] ESRI.ArcGIS.Geodatabase.esriWorkspaceType eTypeOfWorkspace);
        [MethodImpl(MethodImplOptions.InternalCall)]
        int DeprecatedCheckCount();
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        IRevBatchJobInfo GetBatchJobInfo();
    }

    /// <summary>
    /// Start and Stop return DateTime, which COM interop marshals as an OLE Automation DATE. The
    /// other four members form two read/write pairs, one over a row buffer with its field set and
    /// one over a property set.
    /// </summary>
    [ComImport, Guid("EB2784EE-5191-4961-A6F9-EE72A5FDC964"), InterfaceType(ComInterfaceType.InterfaceIsIUnknown), TypeLibType(TypeLibTypeFlags.FOleAutomation | TypeLibTypeFlags.FNonExtensible)]
    public interface IRevBatchRunInfo
    {
        [MethodImpl(MethodImplOptions.InternalCall)]
        DateTime Start();
        [MethodImpl(MethodImplOptions.InternalCall)]
        DateTime Stop();
        /// <summary>
        /// Both row-buffer members take the IFields alongside the buffer, so the same fields
        /// collection is supplied for reading and for writing.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        void InitializeFromRowBuffer([In, MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.Geodatabase.IRowBuffer RowBuffer, [In, MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.Geodatabase.IFields ipFields);
        [MethodImpl(MethodImplOptions.InternalCall)]
        void InitializeWithProperties([In, MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.esriSystem.IPropertySet ipProps);
        [MethodImpl(MethodImplOptions.InternalCall)]
        void WriteToRowBuffer([In, MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.Geodatabase.IRowBuffer RowBuffer, [In, MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.Geodatabase.IFields ipFields);
        [MethodImpl(MethodImplOptions.InternalCall)]
        void WriteToProperties([In, MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.esriSystem.IPropertySet ipProps);
    }

    /// <summary>
    /// Combines editing control, an undo-capable flag, operation brackets and undo/redo with query
    /// members that each take an IQueryFilter.
    /// </summary>
    [ComImport, Guid("3EDBFD44-6FBA-4D96-80A0-0F67672D1717"), InterfaceType(ComInterfaceType.InterfaceIsIUnknown), TypeLibType(TypeLibTypeFlags.FOleAutomation | TypeLibTypeFlags.FNonExtensible)]
    public interface IRevBatchRunTable
    {
        [MethodImpl(MethodImplOptions.InternalCall)]
        void AbortEditOperation();
        [MethodImpl(MethodImplOptions.InternalCall)]
        void DeleteQueriedRows([In, MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.Geodatabase.IQueryFilter ipQueryFilter);
        [MethodImpl(MethodImplOptions.InternalCall)]
        int FindField([In, MarshalAs(UnmanagedType.BStr)] string bstrFieldName);
        [MethodImpl(MethodImplOptions.InternalCall)]
        int RowCount([In, MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.Geodatabase.IQueryFilter ipQueryFilter);
        /// <summary>
        /// The batch run is identified by a global ID string. The check run table to search is
        /// passed in as an interface rather than held by this table.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        ESRI.ArcGIS.Geodatabase.ISelectionSet GetRelatedCheckRunRows([In, MarshalAs(UnmanagedType.BStr)] string bstrBatchRunGlobalID, [In, MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.Geodatabase.IQueryFilter ipQueryFilter, [In, MarshalAs(UnmanagedType.Interface)] IRevCheckRunTable ipCheckRunTable);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        ESRI.ArcGIS.Geodatabase.IRowBuffer QueryRowBuffer();
        /// <summary>
        /// The BSTR result is the native retval returned for the inserted row buffer.
        /// </summary>
        [return: MarshalAs(UnmanagedType.BStr)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        string InsertRow([In, MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.Geodatabase.IRowBuffer ipRowBuffer);
        [MethodImpl(MethodImplOptions.InternalCall)]
        void RefreshGUI();
        /// <summary>
        /// The undo/redo choice crosses as VARIANT_BOOL.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        void StartEditing([In] bool vblnWithUndoRedo);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        ESRI.ArcGIS.Geodatabase.ISelectionSet Select([In, MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.Geodatabase.IQueryFilter ipQueryFilter);
        /// <summary>
        /// The recycling flag is passed through unchanged as VARIANT_BOOL. The cursor comes back as
        /// an ICursor interface pointer.
        /// </summary>
        [return: MarshalAs(UnmanagedType.Interface)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        ESRI.ArcGIS.Geodatabase.ICursor Search([In, MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.Geodatabase.IQueryFilter ipQueryFilter, [In] bool vblnRecycling);
        /// <summary>
        /// The save choice is a VARIANT_BOOL argument, so discarding edits uses this same member
        /// with false.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        void StopEditing([In] bool vblnSaveEdits);
        [MethodImpl(MethodImplOptions.InternalCall)]
        void UpdateQueriedRows([In, MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.Geodatabase.IQueryFilter ipQueryFilter, [In, MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.Geodatabase.IRowBuffer ipRowBuffer);
        [MethodImpl(MethodImplOptions.InternalCall)]
        void UndoLastOperation();
        [MethodImpl(MethodImplOptions.InternalCall)]
        void RedoLastOperation();
        [MethodImpl(MethodImplOptions.InternalCall)]
        void StartEditOperation();
        [MethodImpl(MethodImplOptions.InternalCall)]
        void StopEditOperation();
    }

    /// <summary>
    /// Helpers are added one at a time and read back by int index. The interface declares no count
    /// member.
    /// </summary>
    [ComImport, Guid("4C8C9FAB-1B07-418F-AD98-7E2837FEB0F9"), InterfaceType(ComInterfaceType.InterfaceIsIUnknown), TypeLibType(TypeLibTypeFlags.FOleAutomation | TypeLibTypeFlags.FNonExtensible)]
    public interface IRevCNTCollection
    {
        [MethodImpl(MethodImplOptions.InternalCall)]
        void AddCNTHelper([In, MarshalAs(UnmanagedType.Interface)] IRevCNTHelper Helper);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        IRevCNTHelper GetCNTHelper([In] int index);
    }
}
