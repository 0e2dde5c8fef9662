/*
 * Declares managed wrappers for COM classes of the Reviewer engine so that .NET code can create
 * them and call their methods. Each class carries ComImport and a Guid, so constructing one with
 * new asks COM for the object of that class ID and hands back a runtime-callable wrapper. No
 * method here has a managed body: each is extern with a runtime-supplied implementation, so a call
 * is forwarded to the matching member of a COM interface the class lists. A failing COM result on
 * any such call surfaces as a managed exception. The closing enum supplies numeric codes for kinds
 * of value evaluation.
 */
namespace ESRI.ArcGIS.ReviewerEngine
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;
    using ESRI.ArcGIS.esriSystem;
    using ESRI.ArcGIS.Geodatabase;
    using ESRI.ArcGIS.Geometry;

    /// <summary>
    /// FCanCreate lets callers construct this class directly, and ClassInterfaceType.None exposes
    /// no class interface, so code should hold it as IRevWorkspaceFactory. Every method except
    /// IsInitialized takes the geodatabase IWorkspace to act on as its first argument, so one
    /// factory instance can serve several workspaces.
    /// </summary>
    [ComImport, Guid("8D9FBCB0-E2BB-4564-A637-2BE27137E2BF"), TypeLibType(TypeLibTypeFlags.FCanCreate), ClassInterface(ClassInterfaceType.None)]
    public class RevWorkspaceFactoryClass : RevWorkspaceFactory, IRevWorkspaceFactory
    {
        /// <summary>
        /// The keyword string is marshalled as a BSTR, and the bool, having no MarshalAs, as the
        /// COM default VARIANT_BOOL. The returned interface pointer is wrapped for managed use.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern IPLTSProcessingErrorCollection Initialize([In, MarshalAs(UnmanagedType.Interface)] IWorkspace ipWorkspace, [In, MarshalAs(UnmanagedType.BStr)] string bstrConfigKeyword, [In] bool vblnCreateIfNotFound);

        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern bool IsReviewerWorkspace([In, MarshalAs(UnmanagedType.Interface)] IWorkspace ipWorkspace);

        /// <summary>
        /// Unlike the neighbouring queries, the answer comes back through the ref parameter rather
        /// than a return value, so the caller must pass an assigned bool variable. It takes no
        /// workspace, so what it reports depends on state inside this COM object.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void IsInitialized(ref bool pvblnInitialized);

        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern bool ContainsValidSchema([In, MarshalAs(UnmanagedType.Interface)] IWorkspace ipWorkspace, [In, MarshalAs(UnmanagedType.BStr)] string bstrVersion);

        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern bool ContainsReviewerDataset([In, MarshalAs(UnmanagedType.Interface)] IWorkspace ipWorkspace);

        /// <summary>
        /// Like IsInitialized, this reports through a ref bool that is marshalled both in and out,
        /// so the caller reads the variable after the call instead of a return value.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void ContainsMissingTables([MarshalAs(UnmanagedType.Interface)] IWorkspace ipWorkspace, ref bool pvblnMissingTablesExists);

        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void ContainsMissingFields([MarshalAs(UnmanagedType.Interface)] IWorkspace ipWorkspace, ref bool pvblnMissingFieldsExists);

        /// <summary>
        /// All five inputs are marked [In]: the workspace, a configuration keyword, a spatial
        /// reference, a geoprocessing message sink and a cancel tracker. Only the bool result comes
        /// back, as the return value.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern bool Upgrade([In, MarshalAs(UnmanagedType.Interface)] IWorkspace ipWorkspace, [In, MarshalAs(UnmanagedType.BStr)] string bstrConfigKeyword, [In, MarshalAs(UnmanagedType.Interface)] ISpatialReference ipDatasetSpatialRef, [In, MarshalAs(UnmanagedType.Interface)] IGPMessages ipGPMessages, [In, MarshalAs(UnmanagedType.Interface)] ITrackCancel ipTrackCancel);

        /// <summary>
        /// Takes the workspace and message sink in the same form as Upgrade but returns nothing. A
        /// caller therefore learns the outcome only from the message object or from an exception
        /// raised for a failing COM result.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void RollbackUpgrade([In, MarshalAs(UnmanagedType.Interface)] IWorkspace ipReviewerWorkspace, [In, MarshalAs(UnmanagedType.Interface)] IGPMessages ipGPMessages);

        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string GetRevWorkspaceVersion([In, MarshalAs(UnmanagedType.Interface)] IWorkspace ipWorkspace);

        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern IPropertySet GetRevWorkspaceTableNames([In, MarshalAs(UnmanagedType.Interface)] IWorkspace ipWorkspace);

        /// <summary>
        /// The version string is passed as a BSTR, and nothing is returned.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void UpdateMissingTableFieldList([In, MarshalAs(UnmanagedType.Interface)] IWorkspace ipRevWorkspace, [In, MarshalAs(UnmanagedType.BStr)] string bstrRevWkspVersion);

        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void ClearMissingTablesList([In, MarshalAs(UnmanagedType.Interface)] IWorkspace ipWorkspace);

        /// <summary>
        /// The revTables argument crosses as its underlying integer value, so the numeric values of
        /// that enum must match what the COM side expects.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern ITable GetTable([In, MarshalAs(UnmanagedType.Interface)] IWorkspace ipWorkspace, [In] revTables RevTable);

        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern IRevTable GetRevTable([In, MarshalAs(UnmanagedType.Interface)] IWorkspace ipWorkspace);

        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern ITable GetRevWorkspaceVersionTable([In, MarshalAs(UnmanagedType.Interface)] IWorkspace ipWorkspace);

        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern IRevCheckRunTable GetCheckRunTable([In, MarshalAs(UnmanagedType.Interface)] IWorkspace ipWorkspace);

        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern bool IsReviewerWorkspaceVersioned([In, MarshalAs(UnmanagedType.Interface)] IWorkspace ipWorkspace);

        /// <summary>
        /// The return is declared with the coclass-named type RevBatchRunTable but marshalled as an
        /// interface pointer, like the other table getters.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern RevBatchRunTable GetBatchRunTable([In, MarshalAs(UnmanagedType.Interface)] IWorkspace ipWorkspace);

        /// <summary>
        /// The error collection is supplied by the caller as an [In] interface rather than
        /// returned, the same shape used by Initialize's result type and by the batch job helper.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern bool CheckPermissions([In, MarshalAs(UnmanagedType.Interface)] IWorkspace ipRevWorkspace, [In, MarshalAs(UnmanagedType.Interface)] IPLTSProcessingErrorCollection ipPermissionErrors);
    }

    /// <summary>
    /// Another creatable COM class with no class interface. None of its methods takes a workspace;
    /// tables are named either by string or by revTables value.
    /// </summary>
    [ComImport, Guid("006C10A3-078F-4CCB-A5D1-E0E165FCE782"), TypeLibType(TypeLibTypeFlags.FCanCreate), ClassInterface(ClassInterfaceType.None)]
    public class RevWorkspaceFieldsClass : RevWorkspaceFields, IRevWorkspaceFields
    {
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void Reset();
        /// <summary>
        /// Results arrive only through the three out parameters, so every call needs two string
        /// locals and one bool local. The strings are BSTRs converted to managed strings on return.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void Next([MarshalAs(UnmanagedType.BStr)] out string pbstrOldName, [MarshalAs(UnmanagedType.BStr)] out string pbstrName, out bool pvblnRenamed);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern IFields GetFieldsByName([In, MarshalAs(UnmanagedType.BStr)] string bstrTableName);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern IFields GetFieldsByTable([In] revTables eRevTable);
        /// <summary>
        /// This three-argument Equals is an overload, not an override of object.Equals. Equality
        /// checks and collections that call Equals(object) never reach it. The string array
        /// argument is marked [Out].
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern bool Equals([In, MarshalAs(UnmanagedType.BStr)] string bstrTableName, [In, MarshalAs(UnmanagedType.Interface)] IFields ipFields, [Out, MarshalAs(UnmanagedType.Interface)] IStringArray ipMissingFieldNames);
        /// <summary>
        /// Takes a table name as a BSTR and returns a revTables value, which crosses as its
        /// underlying integer.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern revTables GetReviewerTableEnum([In, MarshalAs(UnmanagedType.BStr)] string bstrTableName);
        /// <summary>
        /// Goes the opposite way from GetReviewerTableEnum: it takes a revTables value and returns
        /// a BSTR string.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string GetReviewerTableNameFromEnum([In] revTables eRevTable);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern IField GetFieldByName([In, MarshalAs(UnmanagedType.BStr)] string bstrTableName, [In, MarshalAs(UnmanagedType.BStr)] string bstrFieldName);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern IIndexes GetIndexesByTable([In] revTables eRevTable);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string GetSchemaHash();
        /// <summary>
        /// The ILongArray holds integers. A caller comparing them with revTables must cast between
        /// int and the enum.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern ILongArray GetDeprecatedTableEnumsForCurrentRelease();
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern IPropertySet GetDeprecatedTableFieldsForCurrentRelease();
    }

    /// <summary>
    /// Besides its own interface, this class implements XML serialization, cloning and stream
    /// persistence. A cast to any of these interfaces reaches the same COM object through the
    /// wrapper.
    /// </summary>
    [ComImport, Guid("1D7E6D1D-4D4F-41DD-A432-7A10DFF8FC94"), TypeLibType(TypeLibTypeFlags.FCanCreate), ClassInterface(ClassInterfaceType.None)]
    public class RevXPathExpressionClass : RevXPathExpression, IRevXPathExpression, IXMLSerialize, IClone, IPersist, IPersistStream
    {
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void Serialize([In, MarshalAs(UnmanagedType.Interface)] IXMLSerializeData data);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void Deserialize([In, MarshalAs(UnmanagedType.Interface)] IXMLSerializeData data);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern IClone Clone();
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void Assign([In, MarshalAs(UnmanagedType.Interface)] IClone src);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern bool IsEqual([In, MarshalAs(UnmanagedType.Interface)] IClone other);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern bool IsIdentical([In, MarshalAs(UnmanagedType.Interface)] IClone other);
        /// <summary>
        /// Both IPersist and IPersistStream declare GetClassID. This public method serves IPersist,
        /// and the explicit implementation below fills IPersistStream's slot.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void GetClassID(out Guid pClassID);
        /// <summary>
        /// Explicit interface implementation, reachable only through an IPersistStream reference.
        /// Its Guid is returned through the out parameter.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        extern void IPersistStream.GetClassID(out Guid pClassID);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void IsDirty();
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void Load([In, MarshalAs(UnmanagedType.Interface)] IStream pstm);
        /// <summary>
        /// fClearDirty is an int because it mirrors the 4-byte COM BOOL. Pass a nonzero value for
        /// true.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void Save([In, MarshalAs(UnmanagedType.Interface)] IStream pstm, [In] int fClearDirty);
        /// <summary>
        /// The size comes back in an out _ULARGE_INTEGER struct, a 64-bit unsigned value, rather
        /// than as a return value.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void GetSizeMax(out _ULARGE_INTEGER pcbSize);
    }

    /// <summary>
    /// Has the same interface set and member layout as RevXPathExpressionClass but a different
    /// class ID. Both are created and persisted through identical calls, yet they are distinct COM
    /// classes.
    /// </summary>
    [ComImport, Guid("356C43A8-49F4-40E7-9235-30E50C48E31C"), TypeLibType(TypeLibTypeFlags.FCanCreate), ClassInterface(ClassInterfaceType.None)]
    public class RevXPathExpressionCollectionClass : RevXPathExpressionCollection, IRevXPathExpressionCollection, IXMLSerialize, IClone, IPersist, IPersistStream
    {
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void Serialize([In, MarshalAs(UnmanagedType.Interface)] IXMLSerializeData data);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void Deserialize([In, MarshalAs(UnmanagedType.Interface)] IXMLSerializeData data);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern IClone Clone();
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void Assign([In, MarshalAs(UnmanagedType.Interface)] IClone src);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern bool IsEqual([In, MarshalAs(UnmanagedType.Interface)] IClone other);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern bool IsIdentical([In, MarshalAs(UnmanagedType.Interface)] IClone other);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void GetClassID(out Guid pClassID);
        /// <summary>
        /// Serves the IPersistStream slot of GetClassID, as in RevXPathExpressionClass.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        extern void IPersistStream.GetClassID(out Guid pClassID);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void IsDirty();
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void Load([In, MarshalAs(UnmanagedType.Interface)] IStream pstm);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void Save([In, MarshalAs(UnmanagedType.Interface)] IStream pstm, [In] int fClearDirty);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void GetSizeMax(out _ULARGE_INTEGER pcbSize);
    }

    /// <summary>
    /// A creatable COM class with three methods. Two of them take the batch job location as a BSTR
    /// path string.
    /// </summary>
    [ComImport, Guid("4DD3E1A3-7699-425E-936B-0BD7A2FB973C"), TypeLibType(TypeLibTypeFlags.FCanCreate), ClassInterface(ClassInterfaceType.None)]
    public class ReviewerBatchJobHelperClass : ReviewerBatchJobHelper, IReviewerBatchJobHelper
    {
        /// <summary>
        /// The error collection is passed in by the caller, while the opened job comes back as an
        /// IRevBatchJob interface pointer.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern IRevBatchJob OpenBatchJob([In, MarshalAs(UnmanagedType.BStr)] string bstrBatchJobLocation, [In, MarshalAs(UnmanagedType.Interface)] IPLTSProcessingErrorCollection ipProcessErrors);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void SaveBatchJob([In, MarshalAs(UnmanagedType.Interface)] IRevBatchJob ipRevBatchJob);
        /// <summary>
        /// Takes a location, a version string, a workspace and the caller's error collection, and
        /// returns an IRevBatchJob like OpenBatchJob.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern IRevBatchJob UpdateBatchJobResources([In, MarshalAs(UnmanagedType.BStr)] string bstrBatchJobLocation, [In, MarshalAs(UnmanagedType.BStr)] string bstrBatchJobVersion, [In, MarshalAs(UnmanagedType.Interface)] IWorkspace ipWorkspace, [In, MarshalAs(UnmanagedType.Interface)] IPLTSProcessingErrorCollection ipProcessErrors);
    }

    /// <summary>
    /// Only the IXMLSerialize members are declared on this class: Serialize and Deserialize, which
    /// both take the serialization data object as [In].
    /// </summary>
    [ComImport, Guid("D0BE4FC6-0844-47B2-A27E-C625C7F73ACE"), TypeLibType(TypeLibTypeFlags.FCanCreate), ClassInterface(ClassInterfaceType.None)]
    public class ReviewerErrorClass : ReviewerError, IReviewerError, IXMLSerialize
    {
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void Serialize([In, MarshalAs(UnmanagedType.Interface)] IXMLSerializeData data);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void Deserialize([In, MarshalAs(UnmanagedType.Interface)] IXMLSerializeData data);
    }

    /// <summary>
    /// The Guid lets COM type information identify this enum. The members have no explicit values,
    /// so C# numbers them from 0 in declaration order, and reordering or inserting members would
    /// change the integers other code relies on.
    /// </summary>
    [Guid("3FE06255-B22E-4A2B-BA72-EA09F49C2F0F")]
    public enum ReviewerTypeofValueEvaluation
    {
        /// <summary>
        /// Value 0, which is also default(ReviewerTypeofValueEvaluation), so an unassigned field of
        /// this type reads as this member.
        /// </summary>
        revTVEUninitialized,
        /// <summary>
        /// Value 1, followed by revTVEMaximumAllowedValue at 2 and revTVERequiredValue at 3.
        /// </summary>
        revTVEMinimumAllowedValue,
        revTVEMaximumAllowedValue,
        revTVERequiredValue,
        revTVEExcludedValue,
        revTVEAllowableRange,
        /// <summary>
        /// Value 6, the highest. For example, revTVEAllowableRange is 5 and revTVEExcludedValue is
        /// 4 by their positions.
        /// </summary>
        revTVEExcludedRange
    }
}
