/*
 * Exposes five native COM classes to .NET as ComImport classes whose members have no managed
 * bodies, so every call is forwarded by the runtime's COM interop layer to the native object named
 * by the class's Guid attribute. Constructing a class with new asks COM to create that native
 * object, and the FCanCreate flag marks it as creatable. ClassInterface None means no extra class
 * interface is generated, so callers reach members through the listed interfaces or the class
 * itself. The classes declare no fields; all state lives in the native objects, and a failing
 * HRESULT reaches managed callers as an exception.
 */
namespace ESRI.ArcGIS.ReviewerEngine
{
    using ESRI.ArcGIS.esriSystem;
    using ESRI.ArcGIS.Geodatabase;
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    /// <summary>
    /// Manages administrative tables in a geodatabase workspace. Every member takes the target
    /// IWorkspace as its first argument, so one instance can serve several workspaces and keeps no
    /// per-workspace managed state.
    /// </summary>
    [Guid("00CA5716-7A1C-4604-BB36-8A5142963E19"), TypeLibType(TypeLibTypeFlags.FCanCreate), ClassInterface(ClassInterfaceType.None)]
    [ComImport]
    public class RevAdminTableManagerClass : RevAdminTableManager, IRevAdminTableManager
    {
        /// <summary>
        /// Stores a named property set for a table in the workspace and returns an int.
        /// ModifyTableGUIProperties, GetTableGUIProperties and RemoveTableGUIProperties each take
        /// an int ID alongside the workspace.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern int AddNewTableGUIProperties([In, MarshalAs(UnmanagedType.Interface)] IWorkspace Workspace, [In, MarshalAs(UnmanagedType.BStr)] string Name, [In, MarshalAs(UnmanagedType.Interface)] IPropertySet Properties);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern int AddDescriptionString([In, MarshalAs(UnmanagedType.Interface)] IWorkspace ipWorkspace, [In] reviewerDescriptionType eDescriptionType, [In, MarshalAs(UnmanagedType.BStr)] string bstrDescriptionString);
        /// <summary>
        /// Batch form of AddDescriptionString. It takes the strings as one IStringArray and returns
        /// an ILongArray, one interop round trip instead of one per string.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern ILongArray AddDescriptionStrings([In, MarshalAs(UnmanagedType.Interface)] IWorkspace ipWorkspace, [In] reviewerDescriptionType eDescriptionType, [In, MarshalAs(UnmanagedType.Interface)] IStringArray ipStrings);
        /// <summary>
        /// Custom field definitions arrive as an IRevCustomFieldEnum. This is the same enumerator
        /// type that GetAllUserDefinedFields and GetCurrentUserDefinedFields return.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void AddUserDefinedFields([In, MarshalAs(UnmanagedType.Interface)] IWorkspace Workspace, [In, MarshalAs(UnmanagedType.Interface)] IRevCustomFieldEnum RevCustomFieldEnum);
        /// <summary>
        /// Fields are picked by name through an IStringArray. SetToActive chooses the direction of
        /// the change, so one call can switch several fields on or off, but never both at once.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void ChangeUserDefinedFieldStatus([In, MarshalAs(UnmanagedType.Interface)] IWorkspace Workspace, [In, MarshalAs(UnmanagedType.Interface)] IStringArray CustomFieldNames, [In] bool SetToActive);
        /// <summary>
        /// GetDescriptionCode maps a string to an int within one reviewerDescriptionType.
        /// GetDescriptionString takes an int and returns a string for the same type, so the two
        /// calls translate in opposite directions.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern int GetDescriptionCode([In, MarshalAs(UnmanagedType.Interface)] IWorkspace ipWorkspace, [In] reviewerDescriptionType eDescriptionType, [In, MarshalAs(UnmanagedType.BStr)] string bstrDescription);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string GetDescriptionString([In, MarshalAs(UnmanagedType.Interface)] IWorkspace ipWorkspace, [In] reviewerDescriptionType eDescriptionType, [In] int lngDescriptionCode);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern IStringArray GetDescriptionStrings([In, MarshalAs(UnmanagedType.Interface)] IWorkspace ipWorkspace, [In] reviewerDescriptionType eDescriptionType);
        /// <summary>
        /// Returns the entries of one reviewerDescriptionType as a single IPropertySet. Callers get
        /// codes and strings in one call instead of pairing GetDescriptionStrings with lookups.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern IPropertySet GetDescriptionCodesAndStrings([In, MarshalAs(UnmanagedType.Interface)] IWorkspace ipWorkspace, [In] reviewerDescriptionType eDescriptionType);
        /// <summary>
        /// Produces two arrays in one call: one string array as the return value and a second
        /// through the out parameter. The caller must supply a variable for the out argument even
        /// if only the returned array is used.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern IStringArray GetAllTableGUIProperties([In, MarshalAs(UnmanagedType.Interface)] IWorkspace Workspace, [MarshalAs(UnmanagedType.Interface)] out IStringArray IDStringArray);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern IRevCustomFieldEnum GetAllUserDefinedFields([In, MarshalAs(UnmanagedType.Interface)] IWorkspace Workspace);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern IRevCustomFieldEnum GetCurrentUserDefinedFields([In, MarshalAs(UnmanagedType.Interface)] IWorkspace Workspace);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern IPropertySet GetTableGUIProperties([In, MarshalAs(UnmanagedType.Interface)] IWorkspace Workspace, [In] int ID);
        /// <summary>
        /// The config keyword and version travel as BSTRs. The IGPMessages and ITrackCancel
        /// parameters lack the In attribute, unlike the other parameters in this class, so the
        /// native side may write progress or messages into the objects passed.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void InitializeAdminTableWorkspace([In, MarshalAs(UnmanagedType.Interface)] IWorkspace Workspace, [In, MarshalAs(UnmanagedType.BStr)] string bstrConfigKeywordName, [In, MarshalAs(UnmanagedType.BStr)] string bstrRevWkspVersion, [MarshalAs(UnmanagedType.Interface)] IGPMessages ipGPMessages, [MarshalAs(UnmanagedType.Interface)] ITrackCancel ipTrackCancel);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void ModifyTableGUIProperties([In, MarshalAs(UnmanagedType.Interface)] IWorkspace Workspace, [In, MarshalAs(UnmanagedType.BStr)] string Name, [In] int ID, [In, MarshalAs(UnmanagedType.Interface)] IPropertySet PropertySet);
        /// <summary>
        /// Removes by string value. UpdateDescriptionString addresses an entry by its int code
        /// instead and replaces its text.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void RemoveDescriptionString([In, MarshalAs(UnmanagedType.Interface)] IWorkspace ipWorkspace, [In] reviewerDescriptionType eDescriptionType, [In, MarshalAs(UnmanagedType.BStr)] string bstrDescriptionString);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void RemoveDescriptionStrings([In, MarshalAs(UnmanagedType.Interface)] IWorkspace ipWorkspace, [In] reviewerDescriptionType eDescriptionType, [In, MarshalAs(UnmanagedType.Interface)] IStringArray ipStringArray);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void RemoveTableGUIProperties([In, MarshalAs(UnmanagedType.Interface)] IWorkspace Workspace, [In] int ID);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void RemoveUserDefinedFields([In, MarshalAs(UnmanagedType.Interface)] IWorkspace Workspace, [In, MarshalAs(UnmanagedType.Interface)] IStringArray CustomFieldNames);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void UpdateDescriptionString([In, MarshalAs(UnmanagedType.Interface)] IWorkspace ipWorkspace, [In] reviewerDescriptionType eDescriptionType, [In] int lngDescriptionCode, [In, MarshalAs(UnmanagedType.BStr)] string bstrNewDescriptionString);
        /// <summary>
        /// Returns a bool, letting a caller test a workspace before running the table calls above.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern bool WorkspaceContainsAdminTables([In, MarshalAs(UnmanagedType.Interface)] IWorkspace Workspace);
    }

    /// <summary>
    /// Dataset resource object whose members are all persistence and copy operations. It can be
    /// written to a COM IStream through IPersistStream, written to XML through IXMLSerialize, and
    /// duplicated or compared through IClone.
    /// </summary>
    [Guid("DABC51C9-62BC-4109-AC6C-C9B1847FA907"), TypeLibType(TypeLibTypeFlags.FCanCreate), ClassInterface(ClassInterfaceType.None)]
    [ComImport]
    public class RevBaseDatasetResourceClass : RevBaseDatasetResource, IPersist, IPersistStream, IXMLSerialize, IClone
    {
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern IClone Clone();
        /// <summary>
        /// This public GetClassID serves IPersist. The explicit IPersistStream.GetClassID that
        /// follows binds that interface's own GetClassID slot, so both interfaces resolve to a
        /// native method.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void GetClassID(out Guid pClassID);
        [MethodImpl(MethodImplOptions.InternalCall)]
        extern void IPersistStream.GetClassID(out Guid pClassID);
        /// <summary>
        /// Under the IPersistStream contract this reports the maximum byte count Save may write.
        /// The value comes back as a _ULARGE_INTEGER through the out parameter.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void GetSizeMax(out _ULARGE_INTEGER pcbSize);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Deserialize([In, MarshalAs(UnmanagedType.Interface)] IXMLSerializeData data);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void IsDirty();
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Serialize([In, MarshalAs(UnmanagedType.Interface)] IXMLSerializeData data);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Load([In, MarshalAs(UnmanagedType.Interface)] IStream pstm);
        /// <summary>
        /// fClearDirty is an int, the COM BOOL form: zero leaves the dirty state alone, and any
        /// nonzero value asks the object to clear it after saving.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Save([In, MarshalAs(UnmanagedType.Interface)] IStream pstm, [In] int fClearDirty);
        /// <summary>
        /// Assign copies the state of src into this existing object, while Clone returns a new
        /// object; IsEqual and IsIdentical compare against another IClone and return a bool.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Assign([In, MarshalAs(UnmanagedType.Interface)] IClone src);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern bool IsEqual([In, MarshalAs(UnmanagedType.Interface)] IClone other);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern bool IsIdentical([In, MarshalAs(UnmanagedType.Interface)] IClone other);
    }

    /// <summary>
    /// Batch job that gathers IRevCheck objects into named groups and can be read from or written
    /// to XML through IXMLSerialize.
    /// </summary>
    [Guid("17BCC663-8EC0-44F9-9009-AD6ADDBE8F8C"), TypeLibType(TypeLibTypeFlags.FCanCreate), ClassInterface(ClassInterfaceType.None)]
    [ComImport]
    public class RevBatchJobClass : RevBatchJob, IRevBatchJob, IRevBatchJobLoadError, IXMLSerialize
    {
        /// <summary>
        /// Count is exposed as a property, and get_RevCheck takes an int index, so callers can walk
        /// the checks by position.
        /// </summary>
        public virtual extern int Count { get; }
        public virtual extern IRevCheck get_RevCheck([In] int Index);
        /// <summary>
        /// Add files a check under sGroupName. The group names can be listed through Groups, and
        /// each group fetched by the same name.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Add([In, MarshalAs(UnmanagedType.BStr)] string sGroupName, [In, MarshalAs(UnmanagedType.Interface)] IRevCheck iprevCheck);
        /// <summary>
        /// Both lookups take a group name. This one returns the group as an IArray, which keeps
        /// positions, while GetCheckGroup returns it as an ISet.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern IArray GetOrderedCheckGroup([In, MarshalAs(UnmanagedType.BStr)] string sGroupName);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern ISet GetCheckGroup([In, MarshalAs(UnmanagedType.BStr)] string sGroupName);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Deserialize([In, MarshalAs(UnmanagedType.Interface)] IXMLSerializeData data);
        /// <summary>
        /// Returns the group names through an out IEnumBSTR rather than a return value. The caller
        /// receives an enumerator and must step through it to read each name.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Groups([MarshalAs(UnmanagedType.Interface)] out IEnumBSTR pipGroupNames);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Serialize([In, MarshalAs(UnmanagedType.Interface)] IXMLSerializeData data);
    }

    /// <summary>
    /// Batch job information object, with the same IPersistStream, IXMLSerialize and IClone
    /// persistence and copy members as RevBaseDatasetResourceClass, plus IRevBatchJobInfo.
    /// </summary>
    [Guid("ACE4BDD4-6C7D-4299-A3BB-82EB5C99BB63"), ClassInterface(ClassInterfaceType.None), TypeLibType(TypeLibTypeFlags.FCanCreate)]
    [ComImport]
    public class RevBatchJobInfoClass : RevBatchJobInfo, IRevBatchJobInfo, IPersist, IPersistStream, IXMLSerialize, IClone
    {
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern IClone Clone();
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void GetClassID(out Guid pClassID);
        [MethodImpl(MethodImplOptions.InternalCall)]
        extern void IPersistStream.GetClassID(out Guid pClassID);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void GetSizeMax(out _ULARGE_INTEGER pcbSize);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Deserialize([In, MarshalAs(UnmanagedType.Interface)] IXMLSerializeData data);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void IsDirty();
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Serialize([In, MarshalAs(UnmanagedType.Interface)] IXMLSerializeData data);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Load([In, MarshalAs(UnmanagedType.Interface)] IStream pstm);
        /// <summary>
        /// As with the other Save, a nonzero fClearDirty asks the object to clear its dirty state
        /// once the stream is written.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Save([In, MarshalAs(UnmanagedType.Interface)] IStream pstm, [In] int fClearDirty);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Assign([In, MarshalAs(UnmanagedType.Interface)] IClone src);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern bool IsEqual([In, MarshalAs(UnmanagedType.Interface)] IClone other);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern bool IsIdentical([In, MarshalAs(UnmanagedType.Interface)] IClone other);
    }

    /// <summary>
    /// Reads a batch job file and answers questions about it. The file path is given as a BSTR to
    /// InitializeFromFile; GetBatchJobInfo and the Contains queries then return an IRevBatchJobInfo
    /// or a bool.
    /// </summary>
    [ComImport, TypeLibType(TypeLibTypeFlags.FCanCreate), ClassInterface(ClassInterfaceType.None), Guid("C2A6E89B-AF66-4ACE-8192-85D6589A6FE2")]
    public class RevBatchJobXMLClass : RevBatchJobXML, IRevBatchJobXML
    {
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern int DeprecatedCheckCount();
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern IRevBatchJobInfo GetBatchJobInfo();
        /// <summary>
        /// The path is the only input this class takes from outside. The other members of this
        /// class take no file argument.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void InitializeFromFile([In, MarshalAs(UnmanagedType.BStr)] string bstrBatchJobFile);
        /// <summary>
        /// Checks are matched here by a GUID given as a string, and ContainsWorkspace matches by an
        /// esriWorkspaceType value; both return only a bool.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern bool ContainsCheckGUID([In, MarshalAs(UnmanagedType.BStr)] string bstrCheckGUID);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern bool ContainsWorkspace([In] esriWorkspaceType eTypeOfWorkspace);
    }
}
