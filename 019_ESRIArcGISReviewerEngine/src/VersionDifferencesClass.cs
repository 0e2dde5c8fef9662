/*
 * Wraps the creatable native version-comparison class, and every member is an extern COM call. The
 * two query methods take only a table name, difference-type options and an IQueryFilter, with no
 * version arguments, so the source and compare versions reach the object only through Initialize.
 * GetDifferences returns a geodatabase IDifferenceCursor. GetDifferencesAsReviewerResults returns
 * an IRevResultEnum and also takes a conflict level, a flag to report conflicts only and a flag to
 * include geometry.
 */
namespace ESRI.ArcGIS.ReviewerEngine
{
    using ESRI.ArcGIS.Geodatabase;
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    [Guid("C6FA34FF-5591-4B18-91AF-4CF036D45A20")]
    [TypeLibType(TypeLibTypeFlags.FCanCreate)]
    [ComImport()]
    [ClassInterface(ClassInterfaceType.None)]
    public class VersionDifferencesClass : IVersionDifferences, VersionDifferences
    {
        [return: MarshalAs(UnmanagedType.Interface)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern IDifferenceCursor GetDifferences([In, MarshalAs(UnmanagedType.BStr)] string bstrTableName, [In] esriDifferenceType enumDifferenceType, [In, MarshalAs(UnmanagedType.Interface)] IQueryFilter ipQueryFilter);
        [return: MarshalAs(UnmanagedType.Interface)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern IRevResultEnum GetDifferencesAsReviewerResults([In, MarshalAs(UnmanagedType.BStr)] string bstrTableName, [In] reviewerDifferenceType enumDifferenceTypes, [In] reviewerConflictLevel enumConflictLevel, [In] bool vblnConflictsOnly, [In] bool vblnIncludeGeometry, [In, MarshalAs(UnmanagedType.Interface)] IQueryFilter ipQueryFilter);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Initialize([In, MarshalAs(UnmanagedType.Interface)] IVersion ipSourceVersion, [In, MarshalAs(UnmanagedType.Interface)] IVersion ipCompareVersion);
    }
}
