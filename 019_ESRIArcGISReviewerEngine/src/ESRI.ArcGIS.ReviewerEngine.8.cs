/*
 * Declares managed wrappers for six creatable COM classes of the reviewer engine, so .NET code can
 * create them with new and call them through the interfaces they list. Each class carries only a
 * CLSID in its Guid attribute and extern members, and each method is marked InternalCall, so no
 * managed logic runs: the runtime forwards every call to the native object and turns a failing
 * HRESULT into an exception. Three check classes share one member, Update_9_2_ToCurrent, which
 * reads an old property set and takes a config to update. RevValencyCheckClass exposes the
 * IRevCheck members SetupConfig, ValidateConfig, IsResourceCollectionCompatible and Run.
 * RevUtilsClass gathers helpers that take workspaces, sessions, batch jobs, configs and result
 * rows, and RevWorkspaceDatasetCacheClass takes a workspace in Cache and returns IDatasetName or
 * IBSTRArray values from its search and owner members.
 */
namespace ESRI.ArcGIS.ReviewerEngine {
    
    
    /// <summary>
    /// ComImport with this Guid makes new RevUnnecessaryNodesCheckClass() ask COM for the coclass
    /// with that CLSID, so creation succeeds only where that class is registered on the machine and
    /// otherwise throws a COMException. FCanCreate marks the coclass as creatable.
    /// ClassInterfaceType.None means no class interface is generated, so callers reach its members
    /// through RevUnnecessaryNodesCheck or IRevCheckConfigUpdater, and the layout of those
    /// interfaces, not the order of members here, fixes which native slot each call reaches.
    /// </summary>
    [System.Runtime.InteropServices.ComImportAttribute()]
    [System.Runtime.InteropServices.GuidAttribute("6F9B5A1E-9F01-40E1-AE21-60CBC43B7966")]
    [System.Runtime.InteropServices.TypeLibTypeAttribute(System.Runtime.InteropServices.TypeLibTypeFlags.FCanCreate)]
    [System.Runtime.InteropServices.ClassInterfaceAttribute(System.Runtime.InteropServices.ClassInterfaceType.None)]
    public class RevUnnecessaryNodesCheckClass : RevUnnecessaryNodesCheck, IRevCheckConfigUpdater {
        
        /// <summary>
        /// Both arguments are passed in only, as COM interface pointers, and the method returns
        /// nothing. Whatever the update produces can therefore be seen only through
        /// ipConfigToUpdate or through state outside the call. With no PreserveSig attribute, a
        /// failing HRESULT from the native side is raised as an exception instead of being
        /// returned, so a caller that wants to go on after a failed update must catch it.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void Update_9_2_ToCurrent([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ESRI.ArcGIS.esriSystem.IPropertySet ipOldConfig, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] IRevCheckConfig ipConfigToUpdate);
    }

    /// <summary>
    /// Same creation rules as the unnecessary-nodes class above, with its own CLSID. Keeping the
    /// Guid exactly as written matters, because it is the only thing that ties this managed type to
    /// the native class that does the work.
    /// </summary>
    [System.Runtime.InteropServices.ComImportAttribute()]
    [System.Runtime.InteropServices.GuidAttribute("5DC6517E-2A62-4673-B361-6213F394F6FD")]
    [System.Runtime.InteropServices.TypeLibTypeAttribute(System.Runtime.InteropServices.TypeLibTypeFlags.FCanCreate)]
    [System.Runtime.InteropServices.ClassInterfaceAttribute(System.Runtime.InteropServices.ClassInterfaceType.None)]
    public class RevUnnecessaryPolygonBoundariesCheckClass : RevUnnecessaryPolygonBoundariesCheck, IRevCheckConfigUpdater {
        
        /// <summary>
        /// Same signature and marshaling as the Update_9_2_ToCurrent member above. The call goes to
        /// this coclass's own native implementation, so it can treat the old property set in its
        /// own way even though the managed declaration is identical.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void Update_9_2_ToCurrent([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ESRI.ArcGIS.esriSystem.IPropertySet ipOldConfig, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] IRevCheckConfig ipConfigToUpdate);
    }

    /// <summary>
    /// RevUtilsClass is created the same way as the check classes, by CLSID, and holds no managed
    /// state. Every helper below is an extern call into one native object, so any state those
    /// helpers share lives on the native side.
    /// </summary>
    [System.Runtime.InteropServices.ComImportAttribute()]
    [System.Runtime.InteropServices.GuidAttribute("3ABD2BEF-83F0-4428-9F26-E2D876A7A34D")]
    [System.Runtime.InteropServices.ClassInterfaceAttribute(System.Runtime.InteropServices.ClassInterfaceType.None)]
    [System.Runtime.InteropServices.TypeLibTypeAttribute(System.Runtime.InteropServices.TypeLibTypeFlags.FCanCreate)]
    public class RevUtilsClass : RevUtils, IRevUtils {
        
        /// <summary>
        /// Takes an IRevTableRowEnum and returns an IRevResultEnum. The returned reference wraps a
        /// COM interface pointer, so the object's lifetime follows COM reference counting released
        /// through the runtime wrapper rather than ordinary managed ownership.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
        public virtual extern IRevResultEnum RevRowEnumToRevResultEnum([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] IRevTableRowEnum ipRevTableRowEnum);
        
        /// <summary>
        /// TableName is marshaled as a BSTR and Workspace as an interface pointer. The result is an
        /// ITable wrapper; how a name that matches no table is reported depends on the native code.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
        public virtual extern ESRI.ArcGIS.Geodatabase.ITable FindTable([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string TableName, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ESRI.ArcGIS.Geodatabase.IWorkspace Workspace);
        
        /// <summary>
        /// Takes no arguments and returns a BSTR converted to a managed string. Its text layout is
        /// set natively, so code that parses the result relies on that native format.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)]
        public virtual extern string GetTodaysDate();
        
        /// <summary>
        /// Takes a session, a grid feature class and two strings, UniqueFieldName and WhereClause,
        /// all passed in as BSTRs or interface pointers, and returns nothing. Any link it records
        /// is visible only through the session or the data it writes.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void LinkRevTableToGrid([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] IRevSession ipRevSession, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ESRI.ArcGIS.Geodatabase.IFeatureClass Grid, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string UniqueFieldName, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string WhereClause);
        
        /// <summary>
        /// Takes the same session and a WhereClause but no grid or field name. It pairs with
        /// LinkRevTableToGrid above by name and by the session and where-clause arguments they
        /// share.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void UnlinkRevTableFromGrid([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] IRevSession ipRevSession, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string WhereClause);
        
        /// <summary>
        /// Takes one IRevCheck and an ISet of check configs and returns a new IRevBatchJob
        /// reference. Both inputs are passed in only, so the signature itself does not hand back
        /// changed copies of them.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
        public virtual extern IRevBatchJob DuplicateCheck([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] IRevCheck RevCheck, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ESRI.ArcGIS.esriSystem.ISet SetOfCheckConfigs);
        
        /// <summary>
        /// Takes a batch job and a filter set, both in only, and returns nothing. The filter set is
        /// passed by reference to a COM object, so native code can change that object in place even
        /// though the parameter is marked In.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void UpdateFilterSetWithDeltaFilters([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] IRevBatchJob ipBatchJob, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] IRevResourceFilterSet ipFiltersToUpdate);
        
        /// <summary>
        /// Builds a string from one IRevCheckConfig and returns it as a BSTR. It is read-only with
        /// respect to its argument as far as the signature shows, taking the config in only.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)]
        public virtual extern string CreateCheckName([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] IRevCheckConfig ipConfig);
        
        /// <summary>
        /// Takes an IResourceRegistry and an IStringArray named GuidList, and returns an
        /// IRevBatchJob. The array is passed as an interface pointer, not a managed string array,
        /// so callers fill an IStringArray before the call.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
        public virtual extern IRevBatchJob GetDefaultBatchJob([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] IResourceRegistry ipRegistry, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ESRI.ArcGIS.esriSystem.IStringArray GuidList);
        
        /// <summary>
        /// Returns a bool comparing two configs passed in only. The meaning of equality is defined
        /// natively; an exception rather than false comes back when the native call fails, because
        /// no PreserveSig is set.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern bool CompareRevCheckConfigs([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] IRevCheckConfig ipConfig1, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] IRevCheckConfig ipConfig2);
        
        /// <summary>
        /// No arguments; returns a BSTR. Like GetTodaysDate, its value comes wholly from the native
        /// object or its environment.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)]
        public virtual extern string GetDefaultCategoryString();
        
        /// <summary>
        /// Takes a workspace and returns a bool; the name refers to a 9_2 table, and the check
        /// itself happens natively. It shares its workspace argument type with Upgrade_9_2_To_9_3
        /// just below.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern bool WorkspaceContains_9_2_Table([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ESRI.ArcGIS.Geodatabase.IWorkspace ipWorkspace);
        
        /// <summary>
        /// Takes only a workspace and returns nothing, so it works by changing the workspace or its
        /// data in place. A failing HRESULT comes back as an exception, and the signature gives no
        /// sign of what state the workspace is left in after one.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void Upgrade_9_2_To_9_3([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ESRI.ArcGIS.Geodatabase.IWorkspace ipWorkspace);
        
        /// <summary>
        /// The esriTopologyRuleType enum crosses the boundary as its underlying integer value. The
        /// returned BSTR text is chosen natively for each value; the signature does not show what
        /// comes back for a value outside the enum.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)]
        public virtual extern string TopologyRuleTypeToString([System.Runtime.InteropServices.InAttribute()] ESRI.ArcGIS.Geodatabase.esriTopologyRuleType eRuleType);
        
        /// <summary>
        /// Single-row counterpart of RevRowEnumToRevResultEnum: takes one IRevTableRow and returns
        /// one IRevResult wrapper.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
        public virtual extern IRevResult RevTableRowToRevResult([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] IRevTableRow ipRevTableRow);
        
        /// <summary>
        /// Takes a file path string and returns an IWorkspace wrapper. Opening, and any failure to
        /// open, happens natively; a failing HRESULT is raised as an exception.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
        public virtual extern ESRI.ArcGIS.Geodatabase.IWorkspace GetWorkspaceFromFile([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string sFile);
        
        /// <summary>
        /// Takes a workspace and a table name and returns the owner as a string.
        /// RevWorkspaceDatasetCacheClass.Workspace_GetOwners below also returns owners for a table
        /// name, but as an IBSTRArray that can carry more than one.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)]
        public virtual extern string GetTableOwnerName([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ESRI.ArcGIS.Geodatabase.IWorkspace pWorkspace, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string sTableName);
        
        /// <summary>
        /// Takes eight inputs, all in only: a check, a result enum, a filter set, two BSTR names, a
        /// DateTime, a reviewerResultsContext value and a bool. The DateTime is marshaled by
        /// default as an OLE Automation DATE, which keeps less precision than a .NET DateTime. The
        /// enum travels as its integer value, and the last bool is a switch the native code reads.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void InitializeRevResultsForCheck([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] IRevCheck ipCheck, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] IRevResultEnum ipResults, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] IRevResourceFilterSet ipEnvronFilterset, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string bstrBatchJobName, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string bstrBatchJobGroupName, [System.Runtime.InteropServices.InAttribute()] System.DateTime BatchJobDateTime, [System.Runtime.InteropServices.InAttribute()] reviewerResultsContext eResultsContext, [System.Runtime.InteropServices.InAttribute()] bool vblnInitializeSecResourceSummary);
        
        /// <summary>
        /// Takes an IRevCheckConfig and returns the IRevCheck for it. The check classes in this
        /// file implement IRevCheck or IRevCheckConfigUpdater, and RevValencyCheckClass is one kind
        /// of object such a result can be.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
        public virtual extern IRevCheck GetRevCheckFromConfig([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] IRevCheckConfig ipCheckConfig);
        
        /// <summary>
        /// Returns a new IRevBatchJob built from ipOriginalBatchJob, with vblnFindWarnings as a
        /// bool switch. The property set parameter is passed by value as an interface pointer and
        /// carries the OutAttribute.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
        public virtual extern IRevBatchJob ValidateBatchJob([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] IRevBatchJob ipOriginalBatchJob, [System.Runtime.InteropServices.InAttribute()] bool vblnFindWarnings, [System.Runtime.InteropServices.OutAttribute()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ESRI.ArcGIS.esriSystem.IPropertySet ipValidatedPropertySet);
        
        /// <summary>
        /// Takes a session manager, a session, a where clause, a technician name and a
        /// reviewerLifeCycleStatus value, and returns an IEditResults wrapper describing the edit.
        /// The status enum is passed in only, as its integer value.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
        public virtual extern ESRI.ArcGIS.Carto.IEditResults UpdateLifeCycleStatus([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] IRevSessionManager ipRevSessionManager, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] IRevSession ipRevSession, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string bstrWhereClause, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string bstrTechnicianName, [System.Runtime.InteropServices.InAttribute()] reviewerLifeCycleStatus peStatus);
        
        /// <summary>
        /// Reverse direction of UpdateLifeCycleStatus: takes three status strings plus the session
        /// manager and an admin workspace, and returns one reviewerLifeCycleStatus value. The
        /// mapping from the strings to the enum is done natively.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern reviewerLifeCycleStatus GetLifeCycleStatus([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] IRevSessionManager ipRevSessionManager, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ESRI.ArcGIS.Geodatabase.IWorkspace ipRevAdminWorkspace, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string bstrReviewStatus, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string bstrCorrectionStatus, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string bstrVerificationStatus);
        
        /// <summary>
        /// Reads from ipSourceCursor and writes to ipTargetWorkspace, copying the fields in
        /// ipFieldsToCopy; vblnCopyOIDFields is a bool switch. The three out strings return the
        /// target dataset name and the copied OID and GlobalID field names as BSTRs; C# treats them
        /// as assigned only when the call returns normally, so read them only after a successful
        /// call.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void CopyRecords([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ESRI.ArcGIS.Geodatabase.ICursor ipSourceCursor, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ESRI.ArcGIS.Geodatabase.IFields ipFieldsToCopy, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ESRI.ArcGIS.Geodatabase.IWorkspace ipTargetWorkspace, [System.Runtime.InteropServices.InAttribute()] bool vblnCopyOIDFields, [System.Runtime.InteropServices.OutAttribute()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] out string pbstrTargetDatasetName, [System.Runtime.InteropServices.OutAttribute()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] out string pbstrCopiedOIDField, [System.Runtime.InteropServices.OutAttribute()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] out string pbstrCopiedGlobalIDField);
        
        /// <summary>
        /// Takes one IDataset and returns nothing; any change of version it makes is visible only
        /// through that dataset or the workspace behind it.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void ExecuteSetCurrentVersion([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ESRI.ArcGIS.Geodatabase.IDataset ipVersionedDataset);
    }
    
    /// <summary>
    /// Same creation rules and the same Update_9_2_ToCurrent member as the two unnecessary-check
    /// classes above, with its own CLSID. Its other members come through RevVVTCheck.
    /// </summary>
    [System.Runtime.InteropServices.ComImportAttribute()]
    [System.Runtime.InteropServices.GuidAttribute("0DFB854E-69D0-47B8-B364-62110015E141")]
    [System.Runtime.InteropServices.ClassInterfaceAttribute(System.Runtime.InteropServices.ClassInterfaceType.None)]
    [System.Runtime.InteropServices.TypeLibTypeAttribute(System.Runtime.InteropServices.TypeLibTypeFlags.FCanCreate)]
    public class RevVVTCheckClass : RevVVTCheck, IRevCheckConfigUpdater {
        
        /// <summary>
        /// Same two in-only interface arguments and void return as the other Update_9_2_ToCurrent
        /// declarations, routed to this coclass's own native code.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void Update_9_2_ToCurrent([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ESRI.ArcGIS.esriSystem.IPropertySet ipOldConfig, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] IRevCheckConfig ipConfigToUpdate);
    }

    
    /// <summary>
    /// Unlike the three updater classes, this one lists IRevCheck as its explicit interface, so its
    /// members below form the check cycle: configure, validate, test resource compatibility and
    /// run.
    /// </summary>
    [System.Runtime.InteropServices.ComImportAttribute()]
    [System.Runtime.InteropServices.GuidAttribute("D0B37FAB-868D-413A-B740-53F4C2457128")]
    [System.Runtime.InteropServices.TypeLibTypeAttribute(System.Runtime.InteropServices.TypeLibTypeFlags.FCanCreate)]
    [System.Runtime.InteropServices.ClassInterfaceAttribute(System.Runtime.InteropServices.ClassInterfaceType.None)]
    public class RevValencyCheckClass : RevValencyCheck, IRevCheck {
        /// <summary>
        /// Get-only and extern, so callers can read the collection but cannot assign one through
        /// this member; the value comes from the native object and can reflect what SetupConfig
        /// gave it.
        /// </summary>
        public virtual extern IRevResourceCollection ResourceCollection { get; }
        
        /// <summary>
        /// Takes a cancel dialog, an environment property set, an error collection and a result
        /// enum, all in only, and returns an int. The error collection and the result enum are COM
        /// objects passed by reference, so native code can add to them during the run even though
        /// the parameters are marked In.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern int Run([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ICancelProcessDialog ipCancelProcessDialog, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ESRI.ArcGIS.esriSystem.IPropertySet ipEnvironProps, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] IPLTSProcessingErrorCollection ProcErrors, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] IRevResultEnum ipResultEnum);
        
        /// <summary>
        /// Takes one IRevCheckConfig and returns nothing, so its effect stays inside the check
        /// object, where later calls such as Run and the ResourceCollection getter can see it.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void SetupConfig([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] IRevCheckConfig iprevCheckConfig);
        
        /// <summary>
        /// Takes the same kind of config as SetupConfig but returns an
        /// IPLTSProcessingErrorCollection instead of storing anything, so a caller can inspect
        /// problems with a config before passing it to SetupConfig.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
        public virtual extern IPLTSProcessingErrorCollection ValidateConfig([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] IRevCheckConfig iprevCheckConfig);
        
        /// <summary>
        /// Returns a bool for a given IRevResourceCollection passed in only; the test is done
        /// natively against this check.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern bool IsResourceCollectionCompatible([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] IRevResourceCollection ipResourceCollection);
    }

    
    /// <summary>
    /// Created by CLSID like the other classes. It has no managed fields, so the cached data lives
    /// in the native object, and two instances of this class keep separate caches.
    /// </summary>
    [System.Runtime.InteropServices.ComImportAttribute()]
    [System.Runtime.InteropServices.TypeLibTypeAttribute(System.Runtime.InteropServices.TypeLibTypeFlags.FCanCreate)]
    [System.Runtime.InteropServices.GuidAttribute("40161DCC-41A7-4FCE-B311-67515C0177C8")]
    [System.Runtime.InteropServices.ClassInterfaceAttribute(System.Runtime.InteropServices.ClassInterfaceType.None)]
    public class RevWorkspaceDatasetCacheClass : RevWorkspaceDatasetCache, IRevWorkspaceDatasetCache {
        
        /// <summary>
        /// Takes one workspace and returns nothing. The search members below take names but no
        /// workspace, except SearchFromDataset, so the workspace this method receives is the one
        /// source the object is handed for their answers.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void Cache([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ESRI.ArcGIS.Geodatabase.IWorkspace ipWorkspace);
        
        /// <summary>
        /// Looks up an IDatasetName by unqualified name in the cache and returns the wrapper. How a
        /// miss is reported, by a null reference or by an exception, is decided natively.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
        public virtual extern ESRI.ArcGIS.Geodatabase.IDatasetName Search([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string bstrUnqualifiedName);
        
        /// <summary>
        /// Same lookup as Search, with an IDataset added as a second input; the extra dataset is
        /// passed in only.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
        public virtual extern ESRI.ArcGIS.Geodatabase.IDatasetName SearchFromDataset([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string bstrUnqualifiedName, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ESRI.ArcGIS.Geodatabase.IDataset ipDataset);
        
        /// <summary>
        /// Takes an unqualified name together with an owner and a database string, all as BSTRs, so
        /// a caller can narrow a name that several owners share. Note that the first parameter is
        /// named strUnqualifiedName, not bstr.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
        public virtual extern ESRI.ArcGIS.Geodatabase.IDatasetName SearchFromOwner([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string strUnqualifiedName, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string bstrOwner, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string bstrDatabase);
        
        /// <summary>
        /// Same single-name signature as Search; its name points to the connection the cache
        /// currently holds, which native code resolves.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
        public virtual extern ESRI.ArcGIS.Geodatabase.IDatasetName SearchWithCurrentConnection([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string bstrUnqualifiedName);
        
        /// <summary>
        /// Another single-name lookup with the same signature as Search and
        /// SearchWithCurrentConnection; which of these to call depends on how the native side
        /// treats each, since the managed signatures are identical.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
        public virtual extern ESRI.ArcGIS.Geodatabase.IDatasetName SearchUnqualifiedName([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string strUnqualifiedName);
        
        /// <summary>
        /// Takes an int index and returns an IDatasetName. The valid range and the result for an
        /// index outside it are defined natively; the signature gives no count member to bound it.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
        public virtual extern ESRI.ArcGIS.Geodatabase.IDatasetName GetByIndex([System.Runtime.InteropServices.InAttribute()] int intIndex);
        
        /// <summary>
        /// Returns an IBSTRArray of owner strings for one unqualified table name, so a name held
        /// under several owners yields several entries instead of one string.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
        public virtual extern IBSTRArray Workspace_GetOwners([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string bstrUnqualifiedTableName);
        
        /// <summary>
        /// Takes no arguments and returns an IBSTRArray, so its content depends only on what the
        /// cache object already holds, such as the workspace given to Cache.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
        public virtual extern IBSTRArray Workspace_GetAllOwners();
    }
}
